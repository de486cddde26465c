Partial Class A213_Esercente
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._gbDatiAna = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me._rbPersonaGiuridica = New System.Windows.Forms.RadioButton()
        Me._rbPersonaFisica = New System.Windows.Forms.RadioButton()
        Me.DA_cmbRegimeFiscale = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DA_lblNome = New System.Windows.Forms.Label()
        Me.DA_lblCognome = New System.Windows.Forms.Label()
        Me.DA_lblDenominazione = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._REA_gb = New System.Windows.Forms.GroupBox()
        Me.REA_Enabled = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.REA_cmbSatoLiquidazione = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.REA_cmbSocioUnico = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._SO_gb = New System.Windows.Forms.GroupBox()
        Me.SO_Enabled = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SE_gb = New System.Windows.Forms.GroupBox()
        Me.SE_personaGiuridica = New System.Windows.Forms.RadioButton()
        Me.SE_personaFisica = New System.Windows.Forms.RadioButton()
        Me.SE_Enabled = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.SE_lblNome = New System.Windows.Forms.Label()
        Me.SE_lblCognome = New System.Windows.Forms.Label()
        Me.SE_lblDenominazione = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.SEM_gb = New System.Windows.Forms.GroupBox()
        Me.SEM_cmbSoggettoEmittente = New System.Windows.Forms.ComboBox()
        Me.SEM_Enabled = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FE_cmbCartelle = New System.Windows.Forms.ComboBox()
        Me.FE_rbPrefix = New System.Windows.Forms.RadioButton()
        Me.FE_rbSuffix = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.FE_chkDividiGG = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._RF_gb = New System.Windows.Forms.GroupBox()
        Me.RF_personaGiuridica = New System.Windows.Forms.RadioButton()
        Me.RF_personaFisica = New System.Windows.Forms.RadioButton()
        Me.RF_Enabled = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.RF_lblNome = New System.Windows.Forms.Label()
        Me.RF_lblCognome = New System.Windows.Forms.Label()
        Me.RF_lblDenominazione = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.HO_gb = New System.Windows.Forms.GroupBox()
        Me.HO_LessPwdChar = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.HO_enabled = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me._PEC_gb = New System.Windows.Forms.GroupBox()
        Me.PEC_chkInviaIntermediario = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.PEC_enabledBCC = New System.Windows.Forms.CheckBox()
        Me.PECenabled = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me._bnSalva = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ID_DB = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txt_Iban = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtEori = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtTitolo = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtNome = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtCognome = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtDenominazione = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtCFiscale = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtIdCodice = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtIdPaese = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtNazione = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtProv = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtComune = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtCap = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtNumCivico = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_txtIndirizzo = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_mail = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_telefono = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_txtCodice = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_txtIdPaese = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_mail = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_fax = New Retail.textBoxCustomPlus(Me.components)
        Me.DA_telefono = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_Nazione = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_Prov = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_Comune = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_Cap = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_NumCivico = New Retail.textBoxCustomPlus(Me.components)
        Me.STORG_Indirizzo = New Retail.textBoxCustomPlus(Me.components)
        Me.REA_CapSociale = New Retail.textBoxCustomPlus(Me.components)
        Me.REA_Numero = New Retail.textBoxCustomPlus(Me.components)
        Me.REA_ufficio = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_CodiceEori = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_Titolo = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_Nome = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_Cognome = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_Denominazione = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_CodFiscale = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_IdCodice = New Retail.textBoxCustomPlus(Me.components)
        Me.SE_IdPaese = New Retail.textBoxCustomPlus(Me.components)
        Me._txtCodiceGenNomeFileXml = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_txtSezionaleDocumenti = New Retail.textBoxCustomPlus(Me.components)
        Me.FE_pathDocumento = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_CodiceEori = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_Titolo = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_Nome = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_Cognome = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_Denominazione = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_CodFiscale = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_IdCodice = New Retail.textBoxCustomPlus(Me.components)
        Me.RF_IdPaese = New Retail.textBoxCustomPlus(Me.components)
        Me.HO_azienda = New Retail.textBoxCustomPlus(Me.components)
        Me.HO_iv = New Retail.textBoxCustomPlus(Me.components)
        Me.HO_pwd = New Retail.textBoxCustomPlus(Me.components)
        Me.HO_usr = New Retail.textBoxCustomPlus(Me.components)
        Me.HO_url = New Retail.textBoxCustomPlus(Me.components)
        Me.PEC_mailADE = New Retail.textBoxCustomPlus(Me.components)
        Me.PEC_pwd = New Retail.textBoxCustomPlus(Me.components)
        Me.PEC_usr = New Retail.textBoxCustomPlus(Me.components)
        Me.PEC_porta = New Retail.textBoxCustomPlus(Me.components)
        Me.PEC_smtp = New Retail.textBoxCustomPlus(Me.components)
        Me.PECmailMittente = New Retail.textBoxCustomPlus(Me.components)
        Me._gbDatiAna.SuspendLayout()
        Me._REA_gb.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me._SO_gb.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SE_gb.SuspendLayout()
        Me.SEM_gb.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me._RF_gb.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.HO_gb.SuspendLayout()
        Me._PEC_gb.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.Yellow
        Me._lblDenominazione.Location = New System.Drawing.Point(8, 18)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(68, 28)
        Me._lblDenominazione.TabIndex = 8
        Me._lblDenominazione.Text = "Paese " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assegnante"
        '
        '_gbDatiAna
        '
        Me._gbDatiAna.Controls.Add(Me.Label49)
        Me._gbDatiAna.Controls.Add(Me.DA_txt_Iban)
        Me._gbDatiAna.Controls.Add(Me._rbPersonaGiuridica)
        Me._gbDatiAna.Controls.Add(Me._rbPersonaFisica)
        Me._gbDatiAna.Controls.Add(Me.DA_txtEori)
        Me._gbDatiAna.Controls.Add(Me.DA_cmbRegimeFiscale)
        Me._gbDatiAna.Controls.Add(Me.Label8)
        Me._gbDatiAna.Controls.Add(Me.Label7)
        Me._gbDatiAna.Controls.Add(Me.Label6)
        Me._gbDatiAna.Controls.Add(Me.DA_txtTitolo)
        Me._gbDatiAna.Controls.Add(Me.DA_lblNome)
        Me._gbDatiAna.Controls.Add(Me.DA_txtNome)
        Me._gbDatiAna.Controls.Add(Me.DA_lblCognome)
        Me._gbDatiAna.Controls.Add(Me.DA_txtCognome)
        Me._gbDatiAna.Controls.Add(Me.DA_lblDenominazione)
        Me._gbDatiAna.Controls.Add(Me.DA_txtDenominazione)
        Me._gbDatiAna.Controls.Add(Me.Label2)
        Me._gbDatiAna.Controls.Add(Me.Label1)
        Me._gbDatiAna.Controls.Add(Me.DA_txtCFiscale)
        Me._gbDatiAna.Controls.Add(Me.DA_txtIdCodice)
        Me._gbDatiAna.Controls.Add(Me.DA_txtIdPaese)
        Me._gbDatiAna.Controls.Add(Me._lblDenominazione)
        Me._gbDatiAna.ForeColor = System.Drawing.Color.Yellow
        Me._gbDatiAna.Location = New System.Drawing.Point(6, 7)
        Me._gbDatiAna.Name = "_gbDatiAna"
        Me._gbDatiAna.Size = New System.Drawing.Size(472, 285)
        Me._gbDatiAna.TabIndex = 0
        Me._gbDatiAna.TabStop = False
        Me._gbDatiAna.Text = "Dati Anagrafici"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(6, 228)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 21)
        Me.Label49.TabIndex = 288
        Me.Label49.Text = "IBAN"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_rbPersonaGiuridica
        '
        Me._rbPersonaGiuridica.AutoSize = True
        Me._rbPersonaGiuridica.Checked = True
        Me._rbPersonaGiuridica.Location = New System.Drawing.Point(355, 11)
        Me._rbPersonaGiuridica.Name = "_rbPersonaGiuridica"
        Me._rbPersonaGiuridica.Size = New System.Drawing.Size(108, 17)
        Me._rbPersonaGiuridica.TabIndex = 1
        Me._rbPersonaGiuridica.TabStop = True
        Me._rbPersonaGiuridica.Text = "Persona Giuridica"
        Me._rbPersonaGiuridica.UseVisualStyleBackColor = True
        '
        '_rbPersonaFisica
        '
        Me._rbPersonaFisica.AutoSize = True
        Me._rbPersonaFisica.Location = New System.Drawing.Point(355, 29)
        Me._rbPersonaFisica.Name = "_rbPersonaFisica"
        Me._rbPersonaFisica.Size = New System.Drawing.Size(94, 17)
        Me._rbPersonaFisica.TabIndex = 2
        Me._rbPersonaFisica.Text = "Persona Fisica"
        Me._rbPersonaFisica.UseVisualStyleBackColor = True
        '
        'DA_cmbRegimeFiscale
        '
        Me.DA_cmbRegimeFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DA_cmbRegimeFiscale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DA_cmbRegimeFiscale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DA_cmbRegimeFiscale.Location = New System.Drawing.Point(92, 255)
        Me.DA_cmbRegimeFiscale.Name = "DA_cmbRegimeFiscale"
        Me.DA_cmbRegimeFiscale.Size = New System.Drawing.Size(367, 21)
        Me.DA_cmbRegimeFiscale.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Yellow
        Me.Label8.Location = New System.Drawing.Point(6, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 21)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Regime Fiscale"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(261, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 21)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Codice EORI"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 21)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Titolo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DA_lblNome
        '
        Me.DA_lblNome.ForeColor = System.Drawing.Color.White
        Me.DA_lblNome.Location = New System.Drawing.Point(8, 176)
        Me.DA_lblNome.Name = "DA_lblNome"
        Me.DA_lblNome.Size = New System.Drawing.Size(80, 21)
        Me.DA_lblNome.TabIndex = 19
        Me.DA_lblNome.Text = "Nome"
        Me.DA_lblNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DA_lblCognome
        '
        Me.DA_lblCognome.ForeColor = System.Drawing.Color.White
        Me.DA_lblCognome.Location = New System.Drawing.Point(8, 150)
        Me.DA_lblCognome.Name = "DA_lblCognome"
        Me.DA_lblCognome.Size = New System.Drawing.Size(80, 21)
        Me.DA_lblCognome.TabIndex = 17
        Me.DA_lblCognome.Text = "Cognome"
        Me.DA_lblCognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DA_lblDenominazione
        '
        Me.DA_lblDenominazione.ForeColor = System.Drawing.Color.Yellow
        Me.DA_lblDenominazione.Location = New System.Drawing.Point(8, 113)
        Me.DA_lblDenominazione.Name = "DA_lblDenominazione"
        Me.DA_lblDenominazione.Size = New System.Drawing.Size(80, 21)
        Me.DA_lblDenominazione.TabIndex = 15
        Me.DA_lblDenominazione.Text = "Denominazione"
        Me.DA_lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 21)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Id. Codice"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(8, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 22)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "C. Fiscale"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_REA_gb
        '
        Me._REA_gb.Controls.Add(Me.REA_Enabled)
        Me._REA_gb.Controls.Add(Me.Label23)
        Me._REA_gb.Controls.Add(Me.REA_CapSociale)
        Me._REA_gb.Controls.Add(Me.REA_cmbSatoLiquidazione)
        Me._REA_gb.Controls.Add(Me.Label22)
        Me._REA_gb.Controls.Add(Me.REA_cmbSocioUnico)
        Me._REA_gb.Controls.Add(Me.Label21)
        Me._REA_gb.Controls.Add(Me.Label20)
        Me._REA_gb.Controls.Add(Me.REA_Numero)
        Me._REA_gb.Controls.Add(Me.Label19)
        Me._REA_gb.Controls.Add(Me.REA_ufficio)
        Me._REA_gb.ForeColor = System.Drawing.Color.White
        Me._REA_gb.Location = New System.Drawing.Point(6, 93)
        Me._REA_gb.Name = "_REA_gb"
        Me._REA_gb.Size = New System.Drawing.Size(472, 176)
        Me._REA_gb.TabIndex = 4
        Me._REA_gb.TabStop = False
        Me._REA_gb.Text = "Iscrizione REA"
        '
        'REA_Enabled
        '
        Me.REA_Enabled.AutoSize = True
        Me.REA_Enabled.ForeColor = System.Drawing.Color.Yellow
        Me.REA_Enabled.Location = New System.Drawing.Point(94, 15)
        Me.REA_Enabled.Name = "REA_Enabled"
        Me.REA_Enabled.Size = New System.Drawing.Size(152, 17)
        Me.REA_Enabled.TabIndex = 0
        Me.REA_Enabled.Text = "Attiva Immissione dati REA"
        Me.REA_Enabled.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Enabled = False
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(11, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 21)
        Me.Label23.TabIndex = 286
        Me.Label23.Text = "Cap. Sociale"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'REA_cmbSatoLiquidazione
        '
        Me.REA_cmbSatoLiquidazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.REA_cmbSatoLiquidazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.REA_cmbSatoLiquidazione.Enabled = False
        Me.REA_cmbSatoLiquidazione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.REA_cmbSatoLiquidazione.Location = New System.Drawing.Point(94, 144)
        Me.REA_cmbSatoLiquidazione.Name = "REA_cmbSatoLiquidazione"
        Me.REA_cmbSatoLiquidazione.Size = New System.Drawing.Size(367, 21)
        Me.REA_cmbSatoLiquidazione.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.Enabled = False
        Me.Label22.ForeColor = System.Drawing.Color.Yellow
        Me.Label22.Location = New System.Drawing.Point(8, 140)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 27)
        Me.Label22.TabIndex = 283
        Me.Label22.Text = "Stato Liquidazione"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'REA_cmbSocioUnico
        '
        Me.REA_cmbSocioUnico.BackColor = System.Drawing.Color.White
        Me.REA_cmbSocioUnico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.REA_cmbSocioUnico.Enabled = False
        Me.REA_cmbSocioUnico.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.REA_cmbSocioUnico.Location = New System.Drawing.Point(94, 116)
        Me.REA_cmbSocioUnico.Name = "REA_cmbSocioUnico"
        Me.REA_cmbSocioUnico.Size = New System.Drawing.Size(367, 21)
        Me.REA_cmbSocioUnico.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.Enabled = False
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(8, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 21)
        Me.Label21.TabIndex = 281
        Me.Label21.Text = "Socio Unico"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Enabled = False
        Me.Label20.ForeColor = System.Drawing.Color.Yellow
        Me.Label20.Location = New System.Drawing.Point(11, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 21)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Numero REA"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Enabled = False
        Me.Label19.ForeColor = System.Drawing.Color.Yellow
        Me.Label19.Location = New System.Drawing.Point(11, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 21)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Ufficio"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl2)
        Me.GroupBox2.Controls.Add(Me.DA_txtNazione)
        Me.GroupBox2.Controls.Add(Me.DA_txtProv)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.DA_txtComune)
        Me.GroupBox2.Controls.Add(Me.lbl)
        Me.GroupBox2.Controls.Add(Me.DA_txtCap)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.DA_txtNumCivico)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.DA_txtIndirizzo)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox2.Location = New System.Drawing.Point(6, 298)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 98)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sede"
        '
        'lbl2
        '
        Me.lbl2.ForeColor = System.Drawing.Color.Yellow
        Me.lbl2.Location = New System.Drawing.Point(386, 69)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(48, 21)
        Me.lbl2.TabIndex = 6
        Me.lbl2.Text = "Nazione"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(8, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 21)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Comune"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl
        '
        Me.lbl.ForeColor = System.Drawing.Color.Yellow
        Me.lbl.Location = New System.Drawing.Point(152, 70)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(33, 21)
        Me.lbl.TabIndex = 3
        Me.lbl.Text = "CAP"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(6, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 21)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Num. Civico"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(6, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 21)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Indirizzo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Yellow
        Me.Label13.Location = New System.Drawing.Point(273, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 21)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Provincia"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DA_mail)
        Me.GroupBox3.Controls.Add(Me.DA_fax)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.DA_telefono)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(472, 79)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contatti"
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(226, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 21)
        Me.Label30.TabIndex = 291
        Me.Label30.Text = "Mail"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(11, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 21)
        Me.Label29.TabIndex = 290
        Me.Label29.Text = "Fax"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(11, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 21)
        Me.Label28.TabIndex = 288
        Me.Label28.Text = "Telefono"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(10, 575)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(121, 49)
        Me._bnEsci.TabIndex = 3
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_SO_gb
        '
        Me._SO_gb.Controls.Add(Me.SO_Enabled)
        Me._SO_gb.Controls.Add(Me.Label11)
        Me._SO_gb.Controls.Add(Me.STORG_Nazione)
        Me._SO_gb.Controls.Add(Me.Label14)
        Me._SO_gb.Controls.Add(Me.STORG_Prov)
        Me._SO_gb.Controls.Add(Me.Label15)
        Me._SO_gb.Controls.Add(Me.STORG_Comune)
        Me._SO_gb.Controls.Add(Me.Label16)
        Me._SO_gb.Controls.Add(Me.STORG_Cap)
        Me._SO_gb.Controls.Add(Me.Label17)
        Me._SO_gb.Controls.Add(Me.STORG_NumCivico)
        Me._SO_gb.Controls.Add(Me.Label18)
        Me._SO_gb.Controls.Add(Me.STORG_Indirizzo)
        Me._SO_gb.ForeColor = System.Drawing.Color.White
        Me._SO_gb.Location = New System.Drawing.Point(6, 274)
        Me._SO_gb.Name = "_SO_gb"
        Me._SO_gb.Size = New System.Drawing.Size(472, 123)
        Me._SO_gb.TabIndex = 5
        Me._SO_gb.TabStop = False
        Me._SO_gb.Text = "Stabile Organizzazione"
        '
        'SO_Enabled
        '
        Me.SO_Enabled.AutoSize = True
        Me.SO_Enabled.ForeColor = System.Drawing.Color.Yellow
        Me.SO_Enabled.Location = New System.Drawing.Point(94, 16)
        Me.SO_Enabled.Name = "SO_Enabled"
        Me.SO_Enabled.Size = New System.Drawing.Size(237, 17)
        Me.SO_Enabled.TabIndex = 0
        Me.SO_Enabled.Text = "Attiva Immissione dati Stabile Organizzazione"
        Me.SO_Enabled.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Enabled = False
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(386, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 21)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Nazione"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Enabled = False
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(273, 93)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 21)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Provincia"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Enabled = False
        Me.Label15.ForeColor = System.Drawing.Color.Yellow
        Me.Label15.Location = New System.Drawing.Point(6, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 21)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Comune"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Enabled = False
        Me.Label16.ForeColor = System.Drawing.Color.Yellow
        Me.Label16.Location = New System.Drawing.Point(152, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 21)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "CAP"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Enabled = False
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(6, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 21)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Num. Civico"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Enabled = False
        Me.Label18.ForeColor = System.Drawing.Color.Yellow
        Me.Label18.Location = New System.Drawing.Point(8, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 21)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Indirizzo"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.FE_mail)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.FE_telefono)
        Me.GroupBox6.Controls.Add(Me.FE_txtCodice)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.FE_txtIdPaese)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox6.Location = New System.Drawing.Point(6, 399)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(472, 111)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dati del Trasmittente dei Documenti Elettronici"
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(6, 78)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 21)
        Me.Label58.TabIndex = 293
        Me.Label58.Text = "Mail"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(6, 51)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(80, 21)
        Me.Label57.TabIndex = 290
        Me.Label57.Text = "Telefono"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Yellow
        Me.Label41.Location = New System.Drawing.Point(122, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(68, 21)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Id. Codice"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Yellow
        Me.Label42.Location = New System.Drawing.Point(6, 19)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(68, 28)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Paese " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assegnante"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(499, 537)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage1.Controls.Add(Me._gbDatiAna)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(491, 511)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Obbligatori"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me._SO_gb)
        Me.TabPage2.Controls.Add(Me._REA_gb)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(491, 511)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Aggiuntivi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage4.Controls.Add(Me.SE_gb)
        Me.TabPage4.Controls.Add(Me.SEM_gb)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(491, 511)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TerzoIntermediario "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'SE_gb
        '
        Me.SE_gb.Controls.Add(Me.SE_personaGiuridica)
        Me.SE_gb.Controls.Add(Me.SE_personaFisica)
        Me.SE_gb.Controls.Add(Me.SE_Enabled)
        Me.SE_gb.Controls.Add(Me.SE_CodiceEori)
        Me.SE_gb.Controls.Add(Me.Label5)
        Me.SE_gb.Controls.Add(Me.Label35)
        Me.SE_gb.Controls.Add(Me.SE_Titolo)
        Me.SE_gb.Controls.Add(Me.SE_lblNome)
        Me.SE_gb.Controls.Add(Me.SE_Nome)
        Me.SE_gb.Controls.Add(Me.SE_lblCognome)
        Me.SE_gb.Controls.Add(Me.SE_Cognome)
        Me.SE_gb.Controls.Add(Me.SE_lblDenominazione)
        Me.SE_gb.Controls.Add(Me.SE_Denominazione)
        Me.SE_gb.Controls.Add(Me.Label50)
        Me.SE_gb.Controls.Add(Me.Label51)
        Me.SE_gb.Controls.Add(Me.SE_CodFiscale)
        Me.SE_gb.Controls.Add(Me.SE_IdCodice)
        Me.SE_gb.Controls.Add(Me.SE_IdPaese)
        Me.SE_gb.Controls.Add(Me.Label52)
        Me.SE_gb.ForeColor = System.Drawing.Color.White
        Me.SE_gb.Location = New System.Drawing.Point(10, 7)
        Me.SE_gb.Name = "SE_gb"
        Me.SE_gb.Size = New System.Drawing.Size(472, 256)
        Me.SE_gb.TabIndex = 0
        Me.SE_gb.TabStop = False
        Me.SE_gb.Text = "TerzoIntermediarioOsoggettoEmittente"
        '
        'SE_personaGiuridica
        '
        Me.SE_personaGiuridica.AutoSize = True
        Me.SE_personaGiuridica.Checked = True
        Me.SE_personaGiuridica.Enabled = False
        Me.SE_personaGiuridica.ForeColor = System.Drawing.Color.Yellow
        Me.SE_personaGiuridica.Location = New System.Drawing.Point(353, 18)
        Me.SE_personaGiuridica.Name = "SE_personaGiuridica"
        Me.SE_personaGiuridica.Size = New System.Drawing.Size(108, 17)
        Me.SE_personaGiuridica.TabIndex = 1
        Me.SE_personaGiuridica.TabStop = True
        Me.SE_personaGiuridica.Text = "Persona Giuridica"
        Me.SE_personaGiuridica.UseVisualStyleBackColor = True
        '
        'SE_personaFisica
        '
        Me.SE_personaFisica.AutoSize = True
        Me.SE_personaFisica.Enabled = False
        Me.SE_personaFisica.ForeColor = System.Drawing.Color.Yellow
        Me.SE_personaFisica.Location = New System.Drawing.Point(353, 36)
        Me.SE_personaFisica.Name = "SE_personaFisica"
        Me.SE_personaFisica.Size = New System.Drawing.Size(94, 17)
        Me.SE_personaFisica.TabIndex = 2
        Me.SE_personaFisica.Text = "Persona Fisica"
        Me.SE_personaFisica.UseVisualStyleBackColor = True
        '
        'SE_Enabled
        '
        Me.SE_Enabled.AutoSize = True
        Me.SE_Enabled.ForeColor = System.Drawing.Color.Yellow
        Me.SE_Enabled.Location = New System.Drawing.Point(94, 17)
        Me.SE_Enabled.Name = "SE_Enabled"
        Me.SE_Enabled.Size = New System.Drawing.Size(206, 30)
        Me.SE_Enabled.TabIndex = 0
        Me.SE_Enabled.Text = "Attiva Immissione dati " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TerzoIntermediarioOsoggettoEmittente"
        Me.SE_Enabled.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Enabled = False
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(261, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 21)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Codice EORI"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Enabled = False
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(8, 226)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 21)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "Titolo"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SE_lblNome
        '
        Me.SE_lblNome.Enabled = False
        Me.SE_lblNome.ForeColor = System.Drawing.Color.White
        Me.SE_lblNome.Location = New System.Drawing.Point(8, 203)
        Me.SE_lblNome.Name = "SE_lblNome"
        Me.SE_lblNome.Size = New System.Drawing.Size(80, 21)
        Me.SE_lblNome.TabIndex = 19
        Me.SE_lblNome.Text = "Nome"
        Me.SE_lblNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SE_lblCognome
        '
        Me.SE_lblCognome.Enabled = False
        Me.SE_lblCognome.ForeColor = System.Drawing.Color.White
        Me.SE_lblCognome.Location = New System.Drawing.Point(8, 177)
        Me.SE_lblCognome.Name = "SE_lblCognome"
        Me.SE_lblCognome.Size = New System.Drawing.Size(80, 21)
        Me.SE_lblCognome.TabIndex = 17
        Me.SE_lblCognome.Text = "Cognome"
        Me.SE_lblCognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SE_lblDenominazione
        '
        Me.SE_lblDenominazione.Enabled = False
        Me.SE_lblDenominazione.ForeColor = System.Drawing.Color.Yellow
        Me.SE_lblDenominazione.Location = New System.Drawing.Point(8, 141)
        Me.SE_lblDenominazione.Name = "SE_lblDenominazione"
        Me.SE_lblDenominazione.Size = New System.Drawing.Size(80, 21)
        Me.SE_lblDenominazione.TabIndex = 15
        Me.SE_lblDenominazione.Text = "Denominazione"
        Me.SE_lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.Enabled = False
        Me.Label50.ForeColor = System.Drawing.Color.Yellow
        Me.Label50.Location = New System.Drawing.Point(8, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(68, 21)
        Me.Label50.TabIndex = 13
        Me.Label50.Text = "Id. Codice"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Enabled = False
        Me.Label51.ForeColor = System.Drawing.Color.Yellow
        Me.Label51.Location = New System.Drawing.Point(8, 107)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(68, 22)
        Me.Label51.TabIndex = 12
        Me.Label51.Text = "C. Fiscale"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Enabled = False
        Me.Label52.ForeColor = System.Drawing.Color.Yellow
        Me.Label52.Location = New System.Drawing.Point(8, 49)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 28)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "Paese " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assegnante"
        '
        'SEM_gb
        '
        Me.SEM_gb.Controls.Add(Me.SEM_cmbSoggettoEmittente)
        Me.SEM_gb.Controls.Add(Me.SEM_Enabled)
        Me.SEM_gb.ForeColor = System.Drawing.Color.White
        Me.SEM_gb.Location = New System.Drawing.Point(10, 269)
        Me.SEM_gb.Name = "SEM_gb"
        Me.SEM_gb.Size = New System.Drawing.Size(472, 74)
        Me.SEM_gb.TabIndex = 1
        Me.SEM_gb.TabStop = False
        Me.SEM_gb.Text = "Soggetto Emittente"
        '
        'SEM_cmbSoggettoEmittente
        '
        Me.SEM_cmbSoggettoEmittente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SEM_cmbSoggettoEmittente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SEM_cmbSoggettoEmittente.Enabled = False
        Me.SEM_cmbSoggettoEmittente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SEM_cmbSoggettoEmittente.Location = New System.Drawing.Point(94, 44)
        Me.SEM_cmbSoggettoEmittente.Name = "SEM_cmbSoggettoEmittente"
        Me.SEM_cmbSoggettoEmittente.Size = New System.Drawing.Size(367, 21)
        Me.SEM_cmbSoggettoEmittente.TabIndex = 25
        '
        'SEM_Enabled
        '
        Me.SEM_Enabled.AutoSize = True
        Me.SEM_Enabled.ForeColor = System.Drawing.Color.Yellow
        Me.SEM_Enabled.Location = New System.Drawing.Point(94, 19)
        Me.SEM_Enabled.Name = "SEM_Enabled"
        Me.SEM_Enabled.Size = New System.Drawing.Size(223, 17)
        Me.SEM_Enabled.TabIndex = 1
        Me.SEM_Enabled.Text = "Attiva Immissione dati  Soggetto Emittente"
        Me.SEM_Enabled.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me._RF_gb)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(491, 511)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Altri"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._txtCodiceGenNomeFileXml)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.FE_cmbCartelle)
        Me.GroupBox5.Controls.Add(Me.FE_txtSezionaleDocumenti)
        Me.GroupBox5.Controls.Add(Me.FE_rbPrefix)
        Me.GroupBox5.Controls.Add(Me.FE_rbSuffix)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label55)
        Me.GroupBox5.Controls.Add(Me.FE_chkDividiGG)
        Me.GroupBox5.Controls.Add(Me.FE_pathDocumento)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(6, 261)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(472, 177)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Gestione File  e Numerazione"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 39)
        Me.Label4.TabIndex = 308
        Me.Label4.Text = "Codice " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "generazione " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nome File Xml"
        '
        'FE_cmbCartelle
        '
        Me.FE_cmbCartelle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FE_cmbCartelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FE_cmbCartelle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FE_cmbCartelle.Location = New System.Drawing.Point(92, 93)
        Me.FE_cmbCartelle.Name = "FE_cmbCartelle"
        Me.FE_cmbCartelle.Size = New System.Drawing.Size(265, 21)
        Me.FE_cmbCartelle.TabIndex = 307
        '
        'FE_rbPrefix
        '
        Me.FE_rbPrefix.AutoSize = True
        Me.FE_rbPrefix.Checked = True
        Me.FE_rbPrefix.ForeColor = System.Drawing.Color.White
        Me.FE_rbPrefix.Location = New System.Drawing.Point(160, 28)
        Me.FE_rbPrefix.Name = "FE_rbPrefix"
        Me.FE_rbPrefix.Size = New System.Drawing.Size(113, 17)
        Me.FE_rbPrefix.TabIndex = 304
        Me.FE_rbPrefix.TabStop = True
        Me.FE_rbPrefix.Text = "Usa come Prefisso"
        Me.FE_rbPrefix.UseVisualStyleBackColor = True
        '
        'FE_rbSuffix
        '
        Me.FE_rbSuffix.AutoSize = True
        Me.FE_rbSuffix.ForeColor = System.Drawing.Color.White
        Me.FE_rbSuffix.Location = New System.Drawing.Point(276, 28)
        Me.FE_rbSuffix.Name = "FE_rbSuffix"
        Me.FE_rbSuffix.Size = New System.Drawing.Size(113, 17)
        Me.FE_rbSuffix.TabIndex = 305
        Me.FE_rbSuffix.Text = "Usa come Suffisso"
        Me.FE_rbSuffix.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(8, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 34)
        Me.Label24.TabIndex = 306
        Me.Label24.Text = "Sezionale Documenti"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.ForeColor = System.Drawing.Color.Yellow
        Me.Label55.Location = New System.Drawing.Point(8, 85)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 35)
        Me.Label55.TabIndex = 300
        Me.Label55.Text = "Suddivisione File"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FE_chkDividiGG
        '
        Me.FE_chkDividiGG.AutoSize = True
        Me.FE_chkDividiGG.ForeColor = System.Drawing.Color.White
        Me.FE_chkDividiGG.Location = New System.Drawing.Point(363, 97)
        Me.FE_chkDividiGG.Name = "FE_chkDividiGG"
        Me.FE_chkDividiGG.Size = New System.Drawing.Size(98, 17)
        Me.FE_chkDividiGG.TabIndex = 297
        Me.FE_chkDividiGG.Text = "Dividi per giorni"
        Me.FE_chkDividiGG.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(8, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 18)
        Me.Label3.TabIndex = 299
        Me.Label3.Text = "Cartella File Xml"
        '
        '_RF_gb
        '
        Me._RF_gb.Controls.Add(Me.RF_personaGiuridica)
        Me._RF_gb.Controls.Add(Me.RF_personaFisica)
        Me._RF_gb.Controls.Add(Me.RF_Enabled)
        Me._RF_gb.Controls.Add(Me.RF_CodiceEori)
        Me._RF_gb.Controls.Add(Me.Label33)
        Me._RF_gb.Controls.Add(Me.Label34)
        Me._RF_gb.Controls.Add(Me.RF_Titolo)
        Me._RF_gb.Controls.Add(Me.RF_lblNome)
        Me._RF_gb.Controls.Add(Me.RF_Nome)
        Me._RF_gb.Controls.Add(Me.RF_lblCognome)
        Me._RF_gb.Controls.Add(Me.RF_Cognome)
        Me._RF_gb.Controls.Add(Me.RF_lblDenominazione)
        Me._RF_gb.Controls.Add(Me.RF_Denominazione)
        Me._RF_gb.Controls.Add(Me.Label38)
        Me._RF_gb.Controls.Add(Me.Label39)
        Me._RF_gb.Controls.Add(Me.RF_CodFiscale)
        Me._RF_gb.Controls.Add(Me.RF_IdCodice)
        Me._RF_gb.Controls.Add(Me.RF_IdPaese)
        Me._RF_gb.Controls.Add(Me.Label40)
        Me._RF_gb.ForeColor = System.Drawing.Color.White
        Me._RF_gb.Location = New System.Drawing.Point(6, 6)
        Me._RF_gb.Name = "_RF_gb"
        Me._RF_gb.Size = New System.Drawing.Size(472, 249)
        Me._RF_gb.TabIndex = 0
        Me._RF_gb.TabStop = False
        Me._RF_gb.Text = "Rappresentante Fiscale"
        '
        'RF_personaGiuridica
        '
        Me.RF_personaGiuridica.AutoSize = True
        Me.RF_personaGiuridica.Checked = True
        Me.RF_personaGiuridica.Enabled = False
        Me.RF_personaGiuridica.ForeColor = System.Drawing.Color.Yellow
        Me.RF_personaGiuridica.Location = New System.Drawing.Point(353, 18)
        Me.RF_personaGiuridica.Name = "RF_personaGiuridica"
        Me.RF_personaGiuridica.Size = New System.Drawing.Size(108, 17)
        Me.RF_personaGiuridica.TabIndex = 1
        Me.RF_personaGiuridica.TabStop = True
        Me.RF_personaGiuridica.Text = "Persona Giuridica"
        Me.RF_personaGiuridica.UseVisualStyleBackColor = True
        '
        'RF_personaFisica
        '
        Me.RF_personaFisica.AutoSize = True
        Me.RF_personaFisica.Enabled = False
        Me.RF_personaFisica.ForeColor = System.Drawing.Color.Yellow
        Me.RF_personaFisica.Location = New System.Drawing.Point(353, 36)
        Me.RF_personaFisica.Name = "RF_personaFisica"
        Me.RF_personaFisica.Size = New System.Drawing.Size(94, 17)
        Me.RF_personaFisica.TabIndex = 2
        Me.RF_personaFisica.Text = "Persona Fisica"
        Me.RF_personaFisica.UseVisualStyleBackColor = True
        '
        'RF_Enabled
        '
        Me.RF_Enabled.AutoSize = True
        Me.RF_Enabled.ForeColor = System.Drawing.Color.Yellow
        Me.RF_Enabled.Location = New System.Drawing.Point(94, 19)
        Me.RF_Enabled.Name = "RF_Enabled"
        Me.RF_Enabled.Size = New System.Drawing.Size(198, 17)
        Me.RF_Enabled.TabIndex = 0
        Me.RF_Enabled.Text = "Attiva Immissione dati Rappr. Fiscale"
        Me.RF_Enabled.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.Enabled = False
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(261, 216)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 21)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "Codice EORI"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Enabled = False
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(8, 215)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 21)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Titolo"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RF_lblNome
        '
        Me.RF_lblNome.Enabled = False
        Me.RF_lblNome.ForeColor = System.Drawing.Color.White
        Me.RF_lblNome.Location = New System.Drawing.Point(8, 192)
        Me.RF_lblNome.Name = "RF_lblNome"
        Me.RF_lblNome.Size = New System.Drawing.Size(80, 21)
        Me.RF_lblNome.TabIndex = 19
        Me.RF_lblNome.Text = "Nome"
        Me.RF_lblNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RF_lblCognome
        '
        Me.RF_lblCognome.Enabled = False
        Me.RF_lblCognome.ForeColor = System.Drawing.Color.White
        Me.RF_lblCognome.Location = New System.Drawing.Point(8, 166)
        Me.RF_lblCognome.Name = "RF_lblCognome"
        Me.RF_lblCognome.Size = New System.Drawing.Size(80, 21)
        Me.RF_lblCognome.TabIndex = 17
        Me.RF_lblCognome.Text = "Cognome"
        Me.RF_lblCognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RF_lblDenominazione
        '
        Me.RF_lblDenominazione.Enabled = False
        Me.RF_lblDenominazione.ForeColor = System.Drawing.Color.Yellow
        Me.RF_lblDenominazione.Location = New System.Drawing.Point(8, 130)
        Me.RF_lblDenominazione.Name = "RF_lblDenominazione"
        Me.RF_lblDenominazione.Size = New System.Drawing.Size(80, 21)
        Me.RF_lblDenominazione.TabIndex = 15
        Me.RF_lblDenominazione.Text = "Denominazione"
        Me.RF_lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Enabled = False
        Me.Label38.ForeColor = System.Drawing.Color.Yellow
        Me.Label38.Location = New System.Drawing.Point(8, 69)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 21)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Id. Codice"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Enabled = False
        Me.Label39.ForeColor = System.Drawing.Color.Yellow
        Me.Label39.Location = New System.Drawing.Point(8, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(68, 22)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "C. Fiscale"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Enabled = False
        Me.Label40.ForeColor = System.Drawing.Color.Yellow
        Me.Label40.Location = New System.Drawing.Point(8, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 28)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "Paese " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assegnante"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.HO_gb)
        Me.TabPage5.Controls.Add(Me._PEC_gb)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(491, 511)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Invio Automatico "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(472, 58)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Tomato
        Me.Label54.Location = New System.Drawing.Point(9, 12)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(457, 37)
        Me.Label54.TabIndex = 308
        Me.Label54.Text = "L' invio dei documenti tramite le seguenti modalità necessita dell' attivazione de" &
    "l Servizio supplementare Esterno BELNEZA"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HO_gb
        '
        Me.HO_gb.Controls.Add(Me.HO_LessPwdChar)
        Me.HO_gb.Controls.Add(Me.Label37)
        Me.HO_gb.Controls.Add(Me.Label36)
        Me.HO_gb.Controls.Add(Me.HO_azienda)
        Me.HO_gb.Controls.Add(Me.HO_iv)
        Me.HO_gb.Controls.Add(Me.HO_enabled)
        Me.HO_gb.Controls.Add(Me.Label48)
        Me.HO_gb.Controls.Add(Me.HO_pwd)
        Me.HO_gb.Controls.Add(Me.Label53)
        Me.HO_gb.Controls.Add(Me.HO_usr)
        Me.HO_gb.Controls.Add(Me.Label56)
        Me.HO_gb.Controls.Add(Me.HO_url)
        Me.HO_gb.ForeColor = System.Drawing.Color.White
        Me.HO_gb.Location = New System.Drawing.Point(6, 329)
        Me.HO_gb.Name = "HO_gb"
        Me.HO_gb.Size = New System.Drawing.Size(472, 172)
        Me.HO_gb.TabIndex = 3
        Me.HO_gb.TabStop = False
        Me.HO_gb.Text = "Dati per invio Tramite Hosting"
        '
        'HO_LessPwdChar
        '
        Me.HO_LessPwdChar.AutoSize = True
        Me.HO_LessPwdChar.ForeColor = System.Drawing.Color.White
        Me.HO_LessPwdChar.Location = New System.Drawing.Point(332, 143)
        Me.HO_LessPwdChar.Name = "HO_LessPwdChar"
        Me.HO_LessPwdChar.Size = New System.Drawing.Size(129, 17)
        Me.HO_LessPwdChar.TabIndex = 308
        Me.HO_LessPwdChar.Text = "Visualizza Dati Criptati"
        Me.HO_LessPwdChar.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.Enabled = False
        Me.Label37.ForeColor = System.Drawing.Color.Yellow
        Me.Label37.Location = New System.Drawing.Point(9, 140)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 21)
        Me.Label37.TabIndex = 307
        Me.Label37.Text = "Azienda"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Enabled = False
        Me.Label36.ForeColor = System.Drawing.Color.Yellow
        Me.Label36.Location = New System.Drawing.Point(8, 115)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 21)
        Me.Label36.TabIndex = 301
        Me.Label36.Text = "Vettore"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HO_enabled
        '
        Me.HO_enabled.AutoSize = True
        Me.HO_enabled.ForeColor = System.Drawing.Color.Yellow
        Me.HO_enabled.Location = New System.Drawing.Point(94, 17)
        Me.HO_enabled.Name = "HO_enabled"
        Me.HO_enabled.Size = New System.Drawing.Size(234, 17)
        Me.HO_enabled.TabIndex = 0
        Me.HO_enabled.Text = "Attiva invio Fattura Elettronica (XML) via Ws"
        Me.HO_enabled.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.Enabled = False
        Me.Label48.ForeColor = System.Drawing.Color.Yellow
        Me.Label48.Location = New System.Drawing.Point(8, 90)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 21)
        Me.Label48.TabIndex = 299
        Me.Label48.Text = "Password"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.Enabled = False
        Me.Label53.ForeColor = System.Drawing.Color.Yellow
        Me.Label53.Location = New System.Drawing.Point(8, 65)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 21)
        Me.Label53.TabIndex = 297
        Me.Label53.Text = "UserName"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Enabled = False
        Me.Label56.ForeColor = System.Drawing.Color.Yellow
        Me.Label56.Location = New System.Drawing.Point(8, 40)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(80, 21)
        Me.Label56.TabIndex = 287
        Me.Label56.Text = "Indirizzo (Url)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_PEC_gb
        '
        Me._PEC_gb.Controls.Add(Me.PEC_chkInviaIntermediario)
        Me._PEC_gb.Controls.Add(Me.Label47)
        Me._PEC_gb.Controls.Add(Me.GroupBox8)
        Me._PEC_gb.Controls.Add(Me.Label46)
        Me._PEC_gb.Controls.Add(Me.PEC_mailADE)
        Me._PEC_gb.Controls.Add(Me.PEC_enabledBCC)
        Me._PEC_gb.Controls.Add(Me.PECenabled)
        Me._PEC_gb.Controls.Add(Me.Label44)
        Me._PEC_gb.Controls.Add(Me.PEC_pwd)
        Me._PEC_gb.Controls.Add(Me.Label45)
        Me._PEC_gb.Controls.Add(Me.PEC_usr)
        Me._PEC_gb.Controls.Add(Me.Label43)
        Me._PEC_gb.Controls.Add(Me.PEC_porta)
        Me._PEC_gb.Controls.Add(Me.Label26)
        Me._PEC_gb.Controls.Add(Me.PEC_smtp)
        Me._PEC_gb.Controls.Add(Me.Label25)
        Me._PEC_gb.Controls.Add(Me.PECmailMittente)
        Me._PEC_gb.ForeColor = System.Drawing.Color.White
        Me._PEC_gb.Location = New System.Drawing.Point(6, 67)
        Me._PEC_gb.Name = "_PEC_gb"
        Me._PEC_gb.Size = New System.Drawing.Size(472, 256)
        Me._PEC_gb.TabIndex = 2
        Me._PEC_gb.TabStop = False
        Me._PEC_gb.Text = "Dati per invio Mail PEC"
        '
        'PEC_chkInviaIntermediario
        '
        Me.PEC_chkInviaIntermediario.AutoSize = True
        Me.PEC_chkInviaIntermediario.ForeColor = System.Drawing.Color.White
        Me.PEC_chkInviaIntermediario.Location = New System.Drawing.Point(340, 224)
        Me.PEC_chkInviaIntermediario.Name = "PEC_chkInviaIntermediario"
        Me.PEC_chkInviaIntermediario.Size = New System.Drawing.Size(121, 17)
        Me.PEC_chkInviaIntermediario.TabIndex = 9
        Me.PEC_chkInviaIntermediario.Text = "Invia a Intermediario" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.PEC_chkInviaIntermediario.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(138, 187)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(195, 21)
        Me.Label47.TabIndex = 287
        Me.Label47.Text = "Indirizzo Mail PEC Agenzia delle Entrate"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(6, 191)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(460, 10)
        Me.GroupBox8.TabIndex = 305
        Me.GroupBox8.TabStop = False
        '
        'Label46
        '
        Me.Label46.Enabled = False
        Me.Label46.ForeColor = System.Drawing.Color.Yellow
        Me.Label46.Location = New System.Drawing.Point(8, 207)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(80, 45)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = "Email PEC"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PEC_enabledBCC
        '
        Me.PEC_enabledBCC.AutoSize = True
        Me.PEC_enabledBCC.Enabled = False
        Me.PEC_enabledBCC.ForeColor = System.Drawing.Color.White
        Me.PEC_enabledBCC.Location = New System.Drawing.Point(94, 168)
        Me.PEC_enabledBCC.Name = "PEC_enabledBCC"
        Me.PEC_enabledBCC.Size = New System.Drawing.Size(314, 17)
        Me.PEC_enabledBCC.TabIndex = 6
        Me.PEC_enabledBCC.Text = "Attiva invio segnalazione per conoscenza alla mail del Cliente"
        Me.PEC_enabledBCC.UseVisualStyleBackColor = True
        Me.PEC_enabledBCC.Visible = False
        '
        'PECenabled
        '
        Me.PECenabled.AutoSize = True
        Me.PECenabled.ForeColor = System.Drawing.Color.Yellow
        Me.PECenabled.Location = New System.Drawing.Point(94, 17)
        Me.PECenabled.Name = "PECenabled"
        Me.PECenabled.Size = New System.Drawing.Size(239, 17)
        Me.PECenabled.TabIndex = 0
        Me.PECenabled.Text = "Attiva invio Fattura Elettronica (XML) via PEC"
        Me.PECenabled.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.Enabled = False
        Me.Label44.ForeColor = System.Drawing.Color.Yellow
        Me.Label44.Location = New System.Drawing.Point(8, 141)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 21)
        Me.Label44.TabIndex = 299
        Me.Label44.Text = "Password"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.Enabled = False
        Me.Label45.ForeColor = System.Drawing.Color.Yellow
        Me.Label45.Location = New System.Drawing.Point(8, 116)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(80, 21)
        Me.Label45.TabIndex = 297
        Me.Label45.Text = "UserName"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Enabled = False
        Me.Label43.ForeColor = System.Drawing.Color.Yellow
        Me.Label43.Location = New System.Drawing.Point(9, 90)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 21)
        Me.Label43.TabIndex = 296
        Me.Label43.Text = "Porta"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Enabled = False
        Me.Label26.ForeColor = System.Drawing.Color.Yellow
        Me.Label26.Location = New System.Drawing.Point(8, 65)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 21)
        Me.Label26.TabIndex = 293
        Me.Label26.Text = "SMTP"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Enabled = False
        Me.Label25.ForeColor = System.Drawing.Color.Yellow
        Me.Label25.Location = New System.Drawing.Point(8, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 21)
        Me.Label25.TabIndex = 287
        Me.Label25.Text = "Email PEC"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(12, 4)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(501, 28)
        Me._cmbListaEsercenti.TabIndex = 0
        '
        '_bnSalva
        '
        Me._bnSalva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSalva.ForeColor = System.Drawing.Color.Yellow
        Me._bnSalva.Location = New System.Drawing.Point(392, 575)
        Me._bnSalva.Name = "_bnSalva"
        Me._bnSalva.Size = New System.Drawing.Size(121, 49)
        Me._bnSalva.TabIndex = 2
        Me._bnSalva.Text = "SALVA "
        Me._bnSalva.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnElimina.ForeColor = System.Drawing.Color.Tomato
        Me._bnElimina.Location = New System.Drawing.Point(203, 575)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(121, 49)
        Me._bnElimina.TabIndex = 4
        Me._bnElimina.Text = "ELIMINA"
        Me._bnElimina.UseVisualStyleBackColor = False
        Me._bnElimina.Visible = False
        '
        'ID_DB
        '
        Me.ID_DB.ForeColor = System.Drawing.Color.Black
        Me.ID_DB.Location = New System.Drawing.Point(22, 10)
        Me.ID_DB.Name = "ID_DB"
        Me.ID_DB.Size = New System.Drawing.Size(10, 20)
        Me.ID_DB.TabIndex = 291
        Me.ID_DB.BELNEZA_AllineaTestoEditatoaDX = False
        Me.ID_DB.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(73)
        Me.ID_DB.BELNEZA_consentiZeroIniziale = True
        Me.ID_DB.BELNEZA_ConvalidaTestoEditato = False
        Me.ID_DB.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.ID_DB.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.ID_DB.BELNEZA_RossoSeNegativo = True
        Me.ID_DB.BELNEZA_Segno = False
        Me.ID_DB.Visible = False
        '
        'DA_txt_Iban
        '
        Me.DA_txt_Iban.BackColor = System.Drawing.Color.White
        Me.DA_txt_Iban.ForeColor = System.Drawing.Color.Black
        Me.DA_txt_Iban.Location = New System.Drawing.Point(94, 229)
        Me.DA_txt_Iban.Name = "DA_txt_Iban"
        Me.DA_txt_Iban.Size = New System.Drawing.Size(215, 20)
        Me.DA_txt_Iban.TabIndex = 10
        Me.DA_txt_Iban.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txt_Iban.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txt_Iban.BELNEZA_consentiZeroIniziale = True
        Me.DA_txt_Iban.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txt_Iban.BELNEZA_limiteImmissioneCaratteriTotali = 34
        Me.DA_txt_Iban.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txt_Iban.BELNEZA_RossoSeNegativo = True
        Me.DA_txt_Iban.BELNEZA_Segno = False
        '
        'DA_txtEori
        '
        Me.DA_txtEori.ForeColor = System.Drawing.Color.Black
        Me.DA_txtEori.Location = New System.Drawing.Point(343, 203)
        Me.DA_txtEori.Name = "DA_txtEori"
        Me.DA_txtEori.Size = New System.Drawing.Size(118, 20)
        Me.DA_txtEori.TabIndex = 9
        Me.DA_txtEori.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtEori.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtEori.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtEori.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtEori.BELNEZA_limiteImmissioneCaratteriTotali = 17
        Me.DA_txtEori.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtEori.BELNEZA_RossoSeNegativo = True
        Me.DA_txtEori.BELNEZA_Segno = False
        '
        'DA_txtTitolo
        '
        Me.DA_txtTitolo.ForeColor = System.Drawing.Color.Black
        Me.DA_txtTitolo.Location = New System.Drawing.Point(94, 203)
        Me.DA_txtTitolo.Name = "DA_txtTitolo"
        Me.DA_txtTitolo.Size = New System.Drawing.Size(73, 20)
        Me.DA_txtTitolo.TabIndex = 8
        Me.DA_txtTitolo.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtTitolo.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtTitolo.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtTitolo.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtTitolo.BELNEZA_limiteImmissioneCaratteriTotali = 10
        Me.DA_txtTitolo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtTitolo.BELNEZA_RossoSeNegativo = True
        Me.DA_txtTitolo.BELNEZA_Segno = False
        '
        'DA_txtNome
        '
        Me.DA_txtNome.BackColor = System.Drawing.Color.White
        Me.DA_txtNome.ForeColor = System.Drawing.Color.Black
        Me.DA_txtNome.Location = New System.Drawing.Point(94, 177)
        Me.DA_txtNome.Name = "DA_txtNome"
        Me.DA_txtNome.Size = New System.Drawing.Size(367, 20)
        Me.DA_txtNome.TabIndex = 7
        Me.DA_txtNome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtNome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtNome.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtNome.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtNome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.DA_txtNome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtNome.BELNEZA_RossoSeNegativo = True
        Me.DA_txtNome.BELNEZA_Segno = False
        '
        'DA_txtCognome
        '
        Me.DA_txtCognome.BackColor = System.Drawing.Color.White
        Me.DA_txtCognome.ForeColor = System.Drawing.Color.Black
        Me.DA_txtCognome.Location = New System.Drawing.Point(94, 151)
        Me.DA_txtCognome.Name = "DA_txtCognome"
        Me.DA_txtCognome.Size = New System.Drawing.Size(367, 20)
        Me.DA_txtCognome.TabIndex = 6
        Me.DA_txtCognome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtCognome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtCognome.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtCognome.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtCognome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.DA_txtCognome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtCognome.BELNEZA_RossoSeNegativo = True
        Me.DA_txtCognome.BELNEZA_Segno = False
        '
        'DA_txtDenominazione
        '
        Me.DA_txtDenominazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtDenominazione.ForeColor = System.Drawing.Color.Black
        Me.DA_txtDenominazione.Location = New System.Drawing.Point(94, 103)
        Me.DA_txtDenominazione.Multiline = True
        Me.DA_txtDenominazione.Name = "DA_txtDenominazione"
        Me.DA_txtDenominazione.Size = New System.Drawing.Size(367, 42)
        Me.DA_txtDenominazione.TabIndex = 5
        Me.DA_txtDenominazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtDenominazione.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtDenominazione.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtDenominazione.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtDenominazione.BELNEZA_limiteImmissioneCaratteriTotali = 80
        Me.DA_txtDenominazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtDenominazione.BELNEZA_RossoSeNegativo = True
        Me.DA_txtDenominazione.BELNEZA_Segno = False
        '
        'DA_txtCFiscale
        '
        Me.DA_txtCFiscale.BackColor = System.Drawing.Color.White
        Me.DA_txtCFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA_txtCFiscale.ForeColor = System.Drawing.Color.Black
        Me.DA_txtCFiscale.Location = New System.Drawing.Point(94, 77)
        Me.DA_txtCFiscale.Name = "DA_txtCFiscale"
        Me.DA_txtCFiscale.Size = New System.Drawing.Size(105, 20)
        Me.DA_txtCFiscale.TabIndex = 4
        Me.DA_txtCFiscale.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtCFiscale.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtCFiscale.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtCFiscale.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtCFiscale.BELNEZA_limiteImmissioneCaratteriTotali = 16
        Me.DA_txtCFiscale.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtCFiscale.BELNEZA_RossoSeNegativo = True
        Me.DA_txtCFiscale.BELNEZA_Segno = False
        '
        'DA_txtIdCodice
        '
        Me.DA_txtIdCodice.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtIdCodice.ForeColor = System.Drawing.Color.Black
        Me.DA_txtIdCodice.Location = New System.Drawing.Point(94, 49)
        Me.DA_txtIdCodice.Name = "DA_txtIdCodice"
        Me.DA_txtIdCodice.Size = New System.Drawing.Size(158, 20)
        Me.DA_txtIdCodice.TabIndex = 3
        Me.DA_txtIdCodice.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtIdCodice.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtIdCodice.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtIdCodice.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtIdCodice.BELNEZA_limiteImmissioneCaratteriTotali = 28
        Me.DA_txtIdCodice.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtIdCodice.BELNEZA_RossoSeNegativo = True
        Me.DA_txtIdCodice.BELNEZA_Segno = False
        '
        'DA_txtIdPaese
        '
        Me.DA_txtIdPaese.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtIdPaese.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA_txtIdPaese.ForeColor = System.Drawing.Color.Black
        Me.DA_txtIdPaese.Location = New System.Drawing.Point(94, 23)
        Me.DA_txtIdPaese.Name = "DA_txtIdPaese"
        Me.DA_txtIdPaese.Size = New System.Drawing.Size(24, 20)
        Me.DA_txtIdPaese.TabIndex = 0
        Me.DA_txtIdPaese.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtIdPaese.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtIdPaese.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtIdPaese.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtIdPaese.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.DA_txtIdPaese.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtIdPaese.BELNEZA_RossoSeNegativo = True
        Me.DA_txtIdPaese.BELNEZA_Segno = False
        '
        'DA_txtNazione
        '
        Me.DA_txtNazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtNazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA_txtNazione.ForeColor = System.Drawing.Color.Black
        Me.DA_txtNazione.Location = New System.Drawing.Point(440, 70)
        Me.DA_txtNazione.Name = "DA_txtNazione"
        Me.DA_txtNazione.Size = New System.Drawing.Size(21, 20)
        Me.DA_txtNazione.TabIndex = 7
        Me.DA_txtNazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtNazione.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtNazione.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtNazione.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtNazione.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.DA_txtNazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtNazione.BELNEZA_RossoSeNegativo = True
        Me.DA_txtNazione.BELNEZA_Segno = False
        '
        'DA_txtProv
        '
        Me.DA_txtProv.BackColor = System.Drawing.Color.White
        Me.DA_txtProv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA_txtProv.ForeColor = System.Drawing.Color.Black
        Me.DA_txtProv.Location = New System.Drawing.Point(332, 71)
        Me.DA_txtProv.Name = "DA_txtProv"
        Me.DA_txtProv.Size = New System.Drawing.Size(21, 20)
        Me.DA_txtProv.TabIndex = 5
        Me.DA_txtProv.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtProv.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtProv.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtProv.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtProv.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.DA_txtProv.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtProv.BELNEZA_RossoSeNegativo = True
        Me.DA_txtProv.BELNEZA_Segno = False
        '
        'DA_txtComune
        '
        Me.DA_txtComune.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtComune.ForeColor = System.Drawing.Color.Black
        Me.DA_txtComune.Location = New System.Drawing.Point(92, 44)
        Me.DA_txtComune.Name = "DA_txtComune"
        Me.DA_txtComune.Size = New System.Drawing.Size(369, 20)
        Me.DA_txtComune.TabIndex = 1
        Me.DA_txtComune.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtComune.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtComune.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtComune.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtComune.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.DA_txtComune.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtComune.BELNEZA_RossoSeNegativo = True
        Me.DA_txtComune.BELNEZA_Segno = False
        '
        'DA_txtCap
        '
        Me.DA_txtCap.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtCap.ForeColor = System.Drawing.Color.Black
        Me.DA_txtCap.Location = New System.Drawing.Point(188, 70)
        Me.DA_txtCap.Name = "DA_txtCap"
        Me.DA_txtCap.Size = New System.Drawing.Size(38, 20)
        Me.DA_txtCap.TabIndex = 3
        Me.DA_txtCap.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtCap.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtCap.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtCap.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtCap.BELNEZA_limiteImmissioneCaratteriTotali = 5
        Me.DA_txtCap.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtCap.BELNEZA_RossoSeNegativo = True
        Me.DA_txtCap.BELNEZA_Segno = False
        '
        'DA_txtNumCivico
        '
        Me.DA_txtNumCivico.BackColor = System.Drawing.Color.White
        Me.DA_txtNumCivico.ForeColor = System.Drawing.Color.Black
        Me.DA_txtNumCivico.Location = New System.Drawing.Point(92, 69)
        Me.DA_txtNumCivico.Name = "DA_txtNumCivico"
        Me.DA_txtNumCivico.Size = New System.Drawing.Size(54, 20)
        Me.DA_txtNumCivico.TabIndex = 2
        Me.DA_txtNumCivico.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtNumCivico.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtNumCivico.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtNumCivico.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtNumCivico.BELNEZA_limiteImmissioneCaratteriTotali = 8
        Me.DA_txtNumCivico.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtNumCivico.BELNEZA_RossoSeNegativo = True
        Me.DA_txtNumCivico.BELNEZA_Segno = False
        '
        'DA_txtIndirizzo
        '
        Me.DA_txtIndirizzo.BackColor = System.Drawing.Color.LemonChiffon
        Me.DA_txtIndirizzo.ForeColor = System.Drawing.Color.Black
        Me.DA_txtIndirizzo.Location = New System.Drawing.Point(92, 18)
        Me.DA_txtIndirizzo.Name = "DA_txtIndirizzo"
        Me.DA_txtIndirizzo.Size = New System.Drawing.Size(369, 20)
        Me.DA_txtIndirizzo.TabIndex = 0
        Me.DA_txtIndirizzo.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_txtIndirizzo.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_txtIndirizzo.BELNEZA_consentiZeroIniziale = True
        Me.DA_txtIndirizzo.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_txtIndirizzo.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.DA_txtIndirizzo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_txtIndirizzo.BELNEZA_RossoSeNegativo = True
        Me.DA_txtIndirizzo.BELNEZA_Segno = False
        '
        'FE_mail
        '
        Me.FE_mail.BackColor = System.Drawing.Color.White
        Me.FE_mail.ForeColor = System.Drawing.Color.Black
        Me.FE_mail.Location = New System.Drawing.Point(92, 79)
        Me.FE_mail.Name = "FE_mail"
        Me.FE_mail.Size = New System.Drawing.Size(369, 20)
        Me.FE_mail.TabIndex = 292
        Me.FE_mail.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_mail.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_mail.BELNEZA_consentiZeroIniziale = True
        Me.FE_mail.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_mail.BELNEZA_limiteImmissioneCaratteriTotali = 256
        Me.FE_mail.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_mail.BELNEZA_RossoSeNegativo = True
        Me.FE_mail.BELNEZA_Segno = False
        '
        'FE_telefono
        '
        Me.FE_telefono.BackColor = System.Drawing.Color.White
        Me.FE_telefono.ForeColor = System.Drawing.Color.Black
        Me.FE_telefono.Location = New System.Drawing.Point(92, 51)
        Me.FE_telefono.Name = "FE_telefono"
        Me.FE_telefono.Size = New System.Drawing.Size(128, 20)
        Me.FE_telefono.TabIndex = 289
        Me.FE_telefono.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_telefono.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_telefono.BELNEZA_consentiZeroIniziale = True
        Me.FE_telefono.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_telefono.BELNEZA_limiteImmissioneCaratteriTotali = 12
        Me.FE_telefono.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_telefono.BELNEZA_RossoSeNegativo = True
        Me.FE_telefono.BELNEZA_Segno = False
        '
        'FE_txtCodice
        '
        Me.FE_txtCodice.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_txtCodice.ForeColor = System.Drawing.Color.Black
        Me.FE_txtCodice.Location = New System.Drawing.Point(181, 24)
        Me.FE_txtCodice.Name = "FE_txtCodice"
        Me.FE_txtCodice.Size = New System.Drawing.Size(158, 20)
        Me.FE_txtCodice.TabIndex = 3
        Me.FE_txtCodice.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_txtCodice.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_txtCodice.BELNEZA_consentiZeroIniziale = True
        Me.FE_txtCodice.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_txtCodice.BELNEZA_limiteImmissioneCaratteriTotali = 28
        Me.FE_txtCodice.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_txtCodice.BELNEZA_RossoSeNegativo = True
        Me.FE_txtCodice.BELNEZA_Segno = False
        '
        'FE_txtIdPaese
        '
        Me.FE_txtIdPaese.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_txtIdPaese.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FE_txtIdPaese.ForeColor = System.Drawing.Color.Black
        Me.FE_txtIdPaese.Location = New System.Drawing.Point(92, 24)
        Me.FE_txtIdPaese.Name = "FE_txtIdPaese"
        Me.FE_txtIdPaese.Size = New System.Drawing.Size(24, 20)
        Me.FE_txtIdPaese.TabIndex = 1
        Me.FE_txtIdPaese.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_txtIdPaese.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_txtIdPaese.BELNEZA_consentiZeroIniziale = True
        Me.FE_txtIdPaese.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_txtIdPaese.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.FE_txtIdPaese.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_txtIdPaese.BELNEZA_RossoSeNegativo = True
        Me.FE_txtIdPaese.BELNEZA_Segno = False
        '
        'DA_mail
        '
        Me.DA_mail.BackColor = System.Drawing.Color.White
        Me.DA_mail.ForeColor = System.Drawing.Color.Black
        Me.DA_mail.Location = New System.Drawing.Point(260, 19)
        Me.DA_mail.Multiline = True
        Me.DA_mail.Name = "DA_mail"
        Me.DA_mail.Size = New System.Drawing.Size(201, 48)
        Me.DA_mail.TabIndex = 1
        Me.DA_mail.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_mail.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_mail.BELNEZA_consentiZeroIniziale = True
        Me.DA_mail.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_mail.BELNEZA_limiteImmissioneCaratteriTotali = 256
        Me.DA_mail.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_mail.BELNEZA_RossoSeNegativo = True
        Me.DA_mail.BELNEZA_Segno = False
        '
        'DA_fax
        '
        Me.DA_fax.BackColor = System.Drawing.Color.White
        Me.DA_fax.ForeColor = System.Drawing.Color.Black
        Me.DA_fax.Location = New System.Drawing.Point(92, 47)
        Me.DA_fax.Name = "DA_fax"
        Me.DA_fax.Size = New System.Drawing.Size(128, 20)
        Me.DA_fax.TabIndex = 2
        Me.DA_fax.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_fax.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_fax.BELNEZA_consentiZeroIniziale = True
        Me.DA_fax.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_fax.BELNEZA_limiteImmissioneCaratteriTotali = 12
        Me.DA_fax.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_fax.BELNEZA_RossoSeNegativo = True
        Me.DA_fax.BELNEZA_Segno = False
        '
        'DA_telefono
        '
        Me.DA_telefono.BackColor = System.Drawing.Color.White
        Me.DA_telefono.ForeColor = System.Drawing.Color.Black
        Me.DA_telefono.Location = New System.Drawing.Point(92, 19)
        Me.DA_telefono.Name = "DA_telefono"
        Me.DA_telefono.Size = New System.Drawing.Size(128, 20)
        Me.DA_telefono.TabIndex = 0
        Me.DA_telefono.BELNEZA_AllineaTestoEditatoaDX = False
        Me.DA_telefono.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.DA_telefono.BELNEZA_consentiZeroIniziale = True
        Me.DA_telefono.BELNEZA_ConvalidaTestoEditato = False
        Me.DA_telefono.BELNEZA_limiteImmissioneCaratteriTotali = 12
        Me.DA_telefono.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.DA_telefono.BELNEZA_RossoSeNegativo = True
        Me.DA_telefono.BELNEZA_Segno = False
        '
        'STORG_Nazione
        '
        Me.STORG_Nazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.STORG_Nazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.STORG_Nazione.Enabled = False
        Me.STORG_Nazione.ForeColor = System.Drawing.Color.Black
        Me.STORG_Nazione.Location = New System.Drawing.Point(440, 93)
        Me.STORG_Nazione.Name = "STORG_Nazione"
        Me.STORG_Nazione.Size = New System.Drawing.Size(21, 20)
        Me.STORG_Nazione.TabIndex = 9
        Me.STORG_Nazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_Nazione.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_Nazione.BELNEZA_consentiZeroIniziale = True
        Me.STORG_Nazione.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_Nazione.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.STORG_Nazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_Nazione.BELNEZA_RossoSeNegativo = True
        Me.STORG_Nazione.BELNEZA_Segno = False
        '
        'STORG_Prov
        '
        Me.STORG_Prov.BackColor = System.Drawing.Color.White
        Me.STORG_Prov.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.STORG_Prov.Enabled = False
        Me.STORG_Prov.ForeColor = System.Drawing.Color.Black
        Me.STORG_Prov.Location = New System.Drawing.Point(361, 93)
        Me.STORG_Prov.Name = "STORG_Prov"
        Me.STORG_Prov.Size = New System.Drawing.Size(21, 20)
        Me.STORG_Prov.TabIndex = 7
        Me.STORG_Prov.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_Prov.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_Prov.BELNEZA_consentiZeroIniziale = True
        Me.STORG_Prov.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_Prov.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.STORG_Prov.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_Prov.BELNEZA_RossoSeNegativo = True
        Me.STORG_Prov.BELNEZA_Segno = False
        '
        'STORG_Comune
        '
        Me.STORG_Comune.BackColor = System.Drawing.Color.LemonChiffon
        Me.STORG_Comune.Enabled = False
        Me.STORG_Comune.ForeColor = System.Drawing.Color.Black
        Me.STORG_Comune.Location = New System.Drawing.Point(94, 66)
        Me.STORG_Comune.Name = "STORG_Comune"
        Me.STORG_Comune.Size = New System.Drawing.Size(367, 20)
        Me.STORG_Comune.TabIndex = 2
        Me.STORG_Comune.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_Comune.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_Comune.BELNEZA_consentiZeroIniziale = True
        Me.STORG_Comune.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_Comune.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.STORG_Comune.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_Comune.BELNEZA_RossoSeNegativo = True
        Me.STORG_Comune.BELNEZA_Segno = False
        '
        'STORG_Cap
        '
        Me.STORG_Cap.BackColor = System.Drawing.Color.LemonChiffon
        Me.STORG_Cap.Enabled = False
        Me.STORG_Cap.ForeColor = System.Drawing.Color.Black
        Me.STORG_Cap.Location = New System.Drawing.Point(188, 93)
        Me.STORG_Cap.Name = "STORG_Cap"
        Me.STORG_Cap.Size = New System.Drawing.Size(38, 20)
        Me.STORG_Cap.TabIndex = 5
        Me.STORG_Cap.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_Cap.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_Cap.BELNEZA_consentiZeroIniziale = True
        Me.STORG_Cap.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_Cap.BELNEZA_limiteImmissioneCaratteriTotali = 5
        Me.STORG_Cap.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_Cap.BELNEZA_RossoSeNegativo = True
        Me.STORG_Cap.BELNEZA_Segno = False
        '
        'STORG_NumCivico
        '
        Me.STORG_NumCivico.BackColor = System.Drawing.Color.White
        Me.STORG_NumCivico.Enabled = False
        Me.STORG_NumCivico.ForeColor = System.Drawing.Color.Black
        Me.STORG_NumCivico.Location = New System.Drawing.Point(94, 92)
        Me.STORG_NumCivico.Name = "STORG_NumCivico"
        Me.STORG_NumCivico.Size = New System.Drawing.Size(52, 20)
        Me.STORG_NumCivico.TabIndex = 3
        Me.STORG_NumCivico.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_NumCivico.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_NumCivico.BELNEZA_consentiZeroIniziale = True
        Me.STORG_NumCivico.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_NumCivico.BELNEZA_limiteImmissioneCaratteriTotali = 8
        Me.STORG_NumCivico.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_NumCivico.BELNEZA_RossoSeNegativo = True
        Me.STORG_NumCivico.BELNEZA_Segno = False
        '
        'STORG_Indirizzo
        '
        Me.STORG_Indirizzo.BackColor = System.Drawing.Color.LemonChiffon
        Me.STORG_Indirizzo.Enabled = False
        Me.STORG_Indirizzo.ForeColor = System.Drawing.Color.Black
        Me.STORG_Indirizzo.Location = New System.Drawing.Point(94, 39)
        Me.STORG_Indirizzo.Name = "STORG_Indirizzo"
        Me.STORG_Indirizzo.Size = New System.Drawing.Size(367, 20)
        Me.STORG_Indirizzo.TabIndex = 1
        Me.STORG_Indirizzo.BELNEZA_AllineaTestoEditatoaDX = False
        Me.STORG_Indirizzo.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.STORG_Indirizzo.BELNEZA_consentiZeroIniziale = True
        Me.STORG_Indirizzo.BELNEZA_ConvalidaTestoEditato = False
        Me.STORG_Indirizzo.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.STORG_Indirizzo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.STORG_Indirizzo.BELNEZA_RossoSeNegativo = True
        Me.STORG_Indirizzo.BELNEZA_Segno = False
        '
        'REA_CapSociale
        '
        Me.REA_CapSociale.BackColor = System.Drawing.Color.White
        Me.REA_CapSociale.Enabled = False
        Me.REA_CapSociale.ForeColor = System.Drawing.Color.Black
        Me.REA_CapSociale.Location = New System.Drawing.Point(94, 89)
        Me.REA_CapSociale.Name = "REA_CapSociale"
        Me.REA_CapSociale.Size = New System.Drawing.Size(97, 20)
        Me.REA_CapSociale.TabIndex = 3
        Me.REA_CapSociale.Text = "0"
        Me.REA_CapSociale.BELNEZA_AllineaTestoEditatoaDX = False
        Me.REA_CapSociale.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.REA_CapSociale.BELNEZA_consentiZeroIniziale = True
        Me.REA_CapSociale.BELNEZA_ConvalidaTestoEditato = False
        Me.REA_CapSociale.BELNEZA_limiteImmissioneCaratteriTotali = 15
        Me.REA_CapSociale.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.REA_CapSociale.BELNEZA_RossoSeNegativo = True
        Me.REA_CapSociale.BELNEZA_Segno = False
        '
        'REA_Numero
        '
        Me.REA_Numero.BackColor = System.Drawing.Color.LemonChiffon
        Me.REA_Numero.Enabled = False
        Me.REA_Numero.ForeColor = System.Drawing.Color.Black
        Me.REA_Numero.Location = New System.Drawing.Point(94, 63)
        Me.REA_Numero.Name = "REA_Numero"
        Me.REA_Numero.Size = New System.Drawing.Size(128, 20)
        Me.REA_Numero.TabIndex = 2
        Me.REA_Numero.BELNEZA_AllineaTestoEditatoaDX = False
        Me.REA_Numero.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.REA_Numero.BELNEZA_consentiZeroIniziale = True
        Me.REA_Numero.BELNEZA_ConvalidaTestoEditato = False
        Me.REA_Numero.BELNEZA_limiteImmissioneCaratteriTotali = 20
        Me.REA_Numero.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.REA_Numero.BELNEZA_RossoSeNegativo = True
        Me.REA_Numero.BELNEZA_Segno = False
        '
        'REA_ufficio
        '
        Me.REA_ufficio.BackColor = System.Drawing.Color.LemonChiffon
        Me.REA_ufficio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.REA_ufficio.Enabled = False
        Me.REA_ufficio.ForeColor = System.Drawing.Color.Black
        Me.REA_ufficio.Location = New System.Drawing.Point(94, 38)
        Me.REA_ufficio.Name = "REA_ufficio"
        Me.REA_ufficio.Size = New System.Drawing.Size(21, 20)
        Me.REA_ufficio.TabIndex = 1
        Me.REA_ufficio.BELNEZA_AllineaTestoEditatoaDX = False
        Me.REA_ufficio.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.REA_ufficio.BELNEZA_consentiZeroIniziale = True
        Me.REA_ufficio.BELNEZA_ConvalidaTestoEditato = False
        Me.REA_ufficio.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.REA_ufficio.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.REA_ufficio.BELNEZA_RossoSeNegativo = True
        Me.REA_ufficio.BELNEZA_Segno = False
        '
        'SE_CodiceEori
        '
        Me.SE_CodiceEori.Enabled = False
        Me.SE_CodiceEori.ForeColor = System.Drawing.Color.Black
        Me.SE_CodiceEori.Location = New System.Drawing.Point(343, 227)
        Me.SE_CodiceEori.Name = "SE_CodiceEori"
        Me.SE_CodiceEori.Size = New System.Drawing.Size(118, 20)
        Me.SE_CodiceEori.TabIndex = 10
        Me.SE_CodiceEori.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_CodiceEori.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_CodiceEori.BELNEZA_consentiZeroIniziale = True
        Me.SE_CodiceEori.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_CodiceEori.BELNEZA_limiteImmissioneCaratteriTotali = 17
        Me.SE_CodiceEori.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_CodiceEori.BELNEZA_RossoSeNegativo = True
        Me.SE_CodiceEori.BELNEZA_Segno = False
        '
        'SE_Titolo
        '
        Me.SE_Titolo.Enabled = False
        Me.SE_Titolo.ForeColor = System.Drawing.Color.Black
        Me.SE_Titolo.Location = New System.Drawing.Point(94, 227)
        Me.SE_Titolo.Name = "SE_Titolo"
        Me.SE_Titolo.Size = New System.Drawing.Size(73, 20)
        Me.SE_Titolo.TabIndex = 9
        Me.SE_Titolo.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_Titolo.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_Titolo.BELNEZA_consentiZeroIniziale = True
        Me.SE_Titolo.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_Titolo.BELNEZA_limiteImmissioneCaratteriTotali = 10
        Me.SE_Titolo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_Titolo.BELNEZA_RossoSeNegativo = True
        Me.SE_Titolo.BELNEZA_Segno = False
        '
        'SE_Nome
        '
        Me.SE_Nome.Enabled = False
        Me.SE_Nome.ForeColor = System.Drawing.Color.Black
        Me.SE_Nome.Location = New System.Drawing.Point(94, 201)
        Me.SE_Nome.Name = "SE_Nome"
        Me.SE_Nome.Size = New System.Drawing.Size(367, 20)
        Me.SE_Nome.TabIndex = 8
        Me.SE_Nome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_Nome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_Nome.BELNEZA_consentiZeroIniziale = True
        Me.SE_Nome.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_Nome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.SE_Nome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_Nome.BELNEZA_RossoSeNegativo = True
        Me.SE_Nome.BELNEZA_Segno = False
        '
        'SE_Cognome
        '
        Me.SE_Cognome.Enabled = False
        Me.SE_Cognome.ForeColor = System.Drawing.Color.Black
        Me.SE_Cognome.Location = New System.Drawing.Point(94, 175)
        Me.SE_Cognome.Name = "SE_Cognome"
        Me.SE_Cognome.Size = New System.Drawing.Size(367, 20)
        Me.SE_Cognome.TabIndex = 7
        Me.SE_Cognome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_Cognome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_Cognome.BELNEZA_consentiZeroIniziale = True
        Me.SE_Cognome.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_Cognome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.SE_Cognome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_Cognome.BELNEZA_RossoSeNegativo = True
        Me.SE_Cognome.BELNEZA_Segno = False
        '
        'SE_Denominazione
        '
        Me.SE_Denominazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.SE_Denominazione.Enabled = False
        Me.SE_Denominazione.ForeColor = System.Drawing.Color.Black
        Me.SE_Denominazione.Location = New System.Drawing.Point(94, 134)
        Me.SE_Denominazione.Multiline = True
        Me.SE_Denominazione.Name = "SE_Denominazione"
        Me.SE_Denominazione.Size = New System.Drawing.Size(367, 35)
        Me.SE_Denominazione.TabIndex = 6
        Me.SE_Denominazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_Denominazione.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_Denominazione.BELNEZA_consentiZeroIniziale = True
        Me.SE_Denominazione.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_Denominazione.BELNEZA_limiteImmissioneCaratteriTotali = 80
        Me.SE_Denominazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_Denominazione.BELNEZA_RossoSeNegativo = True
        Me.SE_Denominazione.BELNEZA_Segno = False
        '
        'SE_CodFiscale
        '
        Me.SE_CodFiscale.BackColor = System.Drawing.Color.White
        Me.SE_CodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SE_CodFiscale.Enabled = False
        Me.SE_CodFiscale.ForeColor = System.Drawing.Color.Black
        Me.SE_CodFiscale.Location = New System.Drawing.Point(94, 108)
        Me.SE_CodFiscale.Name = "SE_CodFiscale"
        Me.SE_CodFiscale.Size = New System.Drawing.Size(105, 20)
        Me.SE_CodFiscale.TabIndex = 5
        Me.SE_CodFiscale.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_CodFiscale.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_CodFiscale.BELNEZA_consentiZeroIniziale = True
        Me.SE_CodFiscale.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_CodFiscale.BELNEZA_limiteImmissioneCaratteriTotali = 16
        Me.SE_CodFiscale.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_CodFiscale.BELNEZA_RossoSeNegativo = True
        Me.SE_CodFiscale.BELNEZA_Segno = False
        '
        'SE_IdCodice
        '
        Me.SE_IdCodice.BackColor = System.Drawing.Color.LemonChiffon
        Me.SE_IdCodice.Enabled = False
        Me.SE_IdCodice.ForeColor = System.Drawing.Color.Black
        Me.SE_IdCodice.Location = New System.Drawing.Point(94, 80)
        Me.SE_IdCodice.Name = "SE_IdCodice"
        Me.SE_IdCodice.Size = New System.Drawing.Size(158, 20)
        Me.SE_IdCodice.TabIndex = 4
        Me.SE_IdCodice.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_IdCodice.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_IdCodice.BELNEZA_consentiZeroIniziale = True
        Me.SE_IdCodice.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_IdCodice.BELNEZA_limiteImmissioneCaratteriTotali = 28
        Me.SE_IdCodice.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_IdCodice.BELNEZA_RossoSeNegativo = True
        Me.SE_IdCodice.BELNEZA_Segno = False
        '
        'SE_IdPaese
        '
        Me.SE_IdPaese.BackColor = System.Drawing.Color.LemonChiffon
        Me.SE_IdPaese.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SE_IdPaese.Enabled = False
        Me.SE_IdPaese.ForeColor = System.Drawing.Color.Black
        Me.SE_IdPaese.Location = New System.Drawing.Point(94, 54)
        Me.SE_IdPaese.Name = "SE_IdPaese"
        Me.SE_IdPaese.Size = New System.Drawing.Size(24, 20)
        Me.SE_IdPaese.TabIndex = 3
        Me.SE_IdPaese.BELNEZA_AllineaTestoEditatoaDX = False
        Me.SE_IdPaese.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.SE_IdPaese.BELNEZA_consentiZeroIniziale = True
        Me.SE_IdPaese.BELNEZA_ConvalidaTestoEditato = False
        Me.SE_IdPaese.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.SE_IdPaese.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.SE_IdPaese.BELNEZA_RossoSeNegativo = True
        Me.SE_IdPaese.BELNEZA_Segno = False
        '
        '_txtCodiceGenNomeFileXml
        '
        Me._txtCodiceGenNomeFileXml.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtCodiceGenNomeFileXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceGenNomeFileXml.ForeColor = System.Drawing.Color.Black
        Me._txtCodiceGenNomeFileXml.Location = New System.Drawing.Point(92, 124)
        Me._txtCodiceGenNomeFileXml.Name = "_txtCodiceGenNomeFileXml"
        Me._txtCodiceGenNomeFileXml.Size = New System.Drawing.Size(63, 21)
        Me._txtCodiceGenNomeFileXml.TabIndex = 309
        Me._txtCodiceGenNomeFileXml.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtCodiceGenNomeFileXml.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me._txtCodiceGenNomeFileXml.BELNEZA_consentiZeroIniziale = True
        Me._txtCodiceGenNomeFileXml.BELNEZA_ConvalidaTestoEditato = False
        Me._txtCodiceGenNomeFileXml.BELNEZA_limiteImmissioneCaratteriTotali = 3
        Me._txtCodiceGenNomeFileXml.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtCodiceGenNomeFileXml.BELNEZA_RossoSeNegativo = True
        Me._txtCodiceGenNomeFileXml.BELNEZA_Segno = False
        '
        'FE_txtSezionaleDocumenti
        '
        Me.FE_txtSezionaleDocumenti.ForeColor = System.Drawing.Color.Black
        Me.FE_txtSezionaleDocumenti.Location = New System.Drawing.Point(92, 27)
        Me.FE_txtSezionaleDocumenti.Name = "FE_txtSezionaleDocumenti"
        Me.FE_txtSezionaleDocumenti.Size = New System.Drawing.Size(62, 20)
        Me.FE_txtSezionaleDocumenti.TabIndex = 303
        Me.FE_txtSezionaleDocumenti.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_txtSezionaleDocumenti.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_txtSezionaleDocumenti.BELNEZA_consentiZeroIniziale = True
        Me.FE_txtSezionaleDocumenti.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_txtSezionaleDocumenti.BELNEZA_limiteImmissioneCaratteriTotali = 8
        Me.FE_txtSezionaleDocumenti.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_txtSezionaleDocumenti.BELNEZA_RossoSeNegativo = True
        Me.FE_txtSezionaleDocumenti.BELNEZA_Segno = False
        '
        'FE_pathDocumento
        '
        Me.FE_pathDocumento.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_pathDocumento.ForeColor = System.Drawing.Color.Black
        Me.FE_pathDocumento.Location = New System.Drawing.Point(92, 61)
        Me.FE_pathDocumento.Name = "FE_pathDocumento"
        Me.FE_pathDocumento.Size = New System.Drawing.Size(369, 20)
        Me.FE_pathDocumento.TabIndex = 296
        Me.FE_pathDocumento.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_pathDocumento.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_pathDocumento.BELNEZA_consentiZeroIniziale = True
        Me.FE_pathDocumento.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_pathDocumento.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.FE_pathDocumento.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_pathDocumento.BELNEZA_RossoSeNegativo = True
        Me.FE_pathDocumento.BELNEZA_Segno = False
        '
        'RF_CodiceEori
        '
        Me.RF_CodiceEori.Enabled = False
        Me.RF_CodiceEori.ForeColor = System.Drawing.Color.Black
        Me.RF_CodiceEori.Location = New System.Drawing.Point(343, 216)
        Me.RF_CodiceEori.Name = "RF_CodiceEori"
        Me.RF_CodiceEori.Size = New System.Drawing.Size(118, 20)
        Me.RF_CodiceEori.TabIndex = 10
        Me.RF_CodiceEori.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_CodiceEori.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_CodiceEori.BELNEZA_consentiZeroIniziale = True
        Me.RF_CodiceEori.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_CodiceEori.BELNEZA_limiteImmissioneCaratteriTotali = 17
        Me.RF_CodiceEori.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_CodiceEori.BELNEZA_RossoSeNegativo = True
        Me.RF_CodiceEori.BELNEZA_Segno = False
        '
        'RF_Titolo
        '
        Me.RF_Titolo.Enabled = False
        Me.RF_Titolo.ForeColor = System.Drawing.Color.Black
        Me.RF_Titolo.Location = New System.Drawing.Point(94, 216)
        Me.RF_Titolo.Name = "RF_Titolo"
        Me.RF_Titolo.Size = New System.Drawing.Size(73, 20)
        Me.RF_Titolo.TabIndex = 9
        Me.RF_Titolo.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_Titolo.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_Titolo.BELNEZA_consentiZeroIniziale = True
        Me.RF_Titolo.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_Titolo.BELNEZA_limiteImmissioneCaratteriTotali = 10
        Me.RF_Titolo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_Titolo.BELNEZA_RossoSeNegativo = True
        Me.RF_Titolo.BELNEZA_Segno = False
        '
        'RF_Nome
        '
        Me.RF_Nome.Enabled = False
        Me.RF_Nome.ForeColor = System.Drawing.Color.Black
        Me.RF_Nome.Location = New System.Drawing.Point(94, 190)
        Me.RF_Nome.Name = "RF_Nome"
        Me.RF_Nome.Size = New System.Drawing.Size(367, 20)
        Me.RF_Nome.TabIndex = 8
        Me.RF_Nome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_Nome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_Nome.BELNEZA_consentiZeroIniziale = True
        Me.RF_Nome.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_Nome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.RF_Nome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_Nome.BELNEZA_RossoSeNegativo = True
        Me.RF_Nome.BELNEZA_Segno = False
        '
        'RF_Cognome
        '
        Me.RF_Cognome.Enabled = False
        Me.RF_Cognome.ForeColor = System.Drawing.Color.Black
        Me.RF_Cognome.Location = New System.Drawing.Point(94, 164)
        Me.RF_Cognome.Name = "RF_Cognome"
        Me.RF_Cognome.Size = New System.Drawing.Size(367, 20)
        Me.RF_Cognome.TabIndex = 7
        Me.RF_Cognome.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_Cognome.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_Cognome.BELNEZA_consentiZeroIniziale = True
        Me.RF_Cognome.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_Cognome.BELNEZA_limiteImmissioneCaratteriTotali = 60
        Me.RF_Cognome.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_Cognome.BELNEZA_RossoSeNegativo = True
        Me.RF_Cognome.BELNEZA_Segno = False
        '
        'RF_Denominazione
        '
        Me.RF_Denominazione.BackColor = System.Drawing.Color.LemonChiffon
        Me.RF_Denominazione.Enabled = False
        Me.RF_Denominazione.ForeColor = System.Drawing.Color.Black
        Me.RF_Denominazione.Location = New System.Drawing.Point(94, 123)
        Me.RF_Denominazione.Multiline = True
        Me.RF_Denominazione.Name = "RF_Denominazione"
        Me.RF_Denominazione.Size = New System.Drawing.Size(367, 35)
        Me.RF_Denominazione.TabIndex = 6
        Me.RF_Denominazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_Denominazione.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_Denominazione.BELNEZA_consentiZeroIniziale = True
        Me.RF_Denominazione.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_Denominazione.BELNEZA_limiteImmissioneCaratteriTotali = 80
        Me.RF_Denominazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_Denominazione.BELNEZA_RossoSeNegativo = True
        Me.RF_Denominazione.BELNEZA_Segno = False
        '
        'RF_CodFiscale
        '
        Me.RF_CodFiscale.BackColor = System.Drawing.Color.White
        Me.RF_CodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RF_CodFiscale.Enabled = False
        Me.RF_CodFiscale.ForeColor = System.Drawing.Color.Black
        Me.RF_CodFiscale.Location = New System.Drawing.Point(94, 97)
        Me.RF_CodFiscale.Name = "RF_CodFiscale"
        Me.RF_CodFiscale.Size = New System.Drawing.Size(105, 20)
        Me.RF_CodFiscale.TabIndex = 5
        Me.RF_CodFiscale.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_CodFiscale.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_CodFiscale.BELNEZA_consentiZeroIniziale = True
        Me.RF_CodFiscale.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_CodFiscale.BELNEZA_limiteImmissioneCaratteriTotali = 16
        Me.RF_CodFiscale.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_CodFiscale.BELNEZA_RossoSeNegativo = True
        Me.RF_CodFiscale.BELNEZA_Segno = False
        '
        'RF_IdCodice
        '
        Me.RF_IdCodice.BackColor = System.Drawing.Color.LemonChiffon
        Me.RF_IdCodice.Enabled = False
        Me.RF_IdCodice.ForeColor = System.Drawing.Color.Black
        Me.RF_IdCodice.Location = New System.Drawing.Point(94, 69)
        Me.RF_IdCodice.Name = "RF_IdCodice"
        Me.RF_IdCodice.Size = New System.Drawing.Size(158, 20)
        Me.RF_IdCodice.TabIndex = 4
        Me.RF_IdCodice.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_IdCodice.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_IdCodice.BELNEZA_consentiZeroIniziale = True
        Me.RF_IdCodice.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_IdCodice.BELNEZA_limiteImmissioneCaratteriTotali = 28
        Me.RF_IdCodice.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_IdCodice.BELNEZA_RossoSeNegativo = True
        Me.RF_IdCodice.BELNEZA_Segno = False
        '
        'RF_IdPaese
        '
        Me.RF_IdPaese.BackColor = System.Drawing.Color.LemonChiffon
        Me.RF_IdPaese.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RF_IdPaese.Enabled = False
        Me.RF_IdPaese.ForeColor = System.Drawing.Color.Black
        Me.RF_IdPaese.Location = New System.Drawing.Point(94, 43)
        Me.RF_IdPaese.Name = "RF_IdPaese"
        Me.RF_IdPaese.Size = New System.Drawing.Size(24, 20)
        Me.RF_IdPaese.TabIndex = 3
        Me.RF_IdPaese.BELNEZA_AllineaTestoEditatoaDX = False
        Me.RF_IdPaese.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.RF_IdPaese.BELNEZA_consentiZeroIniziale = True
        Me.RF_IdPaese.BELNEZA_ConvalidaTestoEditato = False
        Me.RF_IdPaese.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me.RF_IdPaese.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.RF_IdPaese.BELNEZA_RossoSeNegativo = True
        Me.RF_IdPaese.BELNEZA_Segno = False
        '
        'HO_azienda
        '
        Me.HO_azienda.BackColor = System.Drawing.Color.LemonChiffon
        Me.HO_azienda.Enabled = False
        Me.HO_azienda.ForeColor = System.Drawing.Color.Black
        Me.HO_azienda.Location = New System.Drawing.Point(95, 140)
        Me.HO_azienda.Name = "HO_azienda"
        Me.HO_azienda.Size = New System.Drawing.Size(106, 20)
        Me.HO_azienda.TabIndex = 306
        Me.HO_azienda.Text = "0"
        Me.HO_azienda.BELNEZA_AllineaTestoEditatoaDX = False
        Me.HO_azienda.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.HO_azienda.BELNEZA_consentiZeroIniziale = True
        Me.HO_azienda.BELNEZA_ConvalidaTestoEditato = False
        Me.HO_azienda.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.HO_azienda.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.HO_azienda.BELNEZA_RossoSeNegativo = True
        Me.HO_azienda.BELNEZA_Segno = False
        '
        'HO_iv
        '
        Me.HO_iv.BackColor = System.Drawing.Color.LemonChiffon
        Me.HO_iv.Enabled = False
        Me.HO_iv.ForeColor = System.Drawing.Color.Black
        Me.HO_iv.Location = New System.Drawing.Point(94, 115)
        Me.HO_iv.Name = "HO_iv"
        Me.HO_iv.Size = New System.Drawing.Size(367, 20)
        Me.HO_iv.TabIndex = 300
        Me.HO_iv.BELNEZA_AllineaTestoEditatoaDX = False
        Me.HO_iv.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.HO_iv.BELNEZA_consentiZeroIniziale = True
        Me.HO_iv.BELNEZA_ConvalidaTestoEditato = False
        Me.HO_iv.BELNEZA_limiteImmissioneCaratteriTotali = 1000
        Me.HO_iv.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.HO_iv.BELNEZA_RossoSeNegativo = True
        Me.HO_iv.BELNEZA_Segno = False
        '
        'HO_pwd
        '
        Me.HO_pwd.BackColor = System.Drawing.Color.LemonChiffon
        Me.HO_pwd.Enabled = False
        Me.HO_pwd.ForeColor = System.Drawing.Color.Black
        Me.HO_pwd.Location = New System.Drawing.Point(94, 90)
        Me.HO_pwd.Name = "HO_pwd"
        Me.HO_pwd.Size = New System.Drawing.Size(367, 20)
        Me.HO_pwd.TabIndex = 5
        Me.HO_pwd.BELNEZA_AllineaTestoEditatoaDX = False
        Me.HO_pwd.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.HO_pwd.BELNEZA_consentiZeroIniziale = True
        Me.HO_pwd.BELNEZA_ConvalidaTestoEditato = False
        Me.HO_pwd.BELNEZA_limiteImmissioneCaratteriTotali = 1000
        Me.HO_pwd.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.HO_pwd.BELNEZA_RossoSeNegativo = True
        Me.HO_pwd.BELNEZA_Segno = False
        '
        'HO_usr
        '
        Me.HO_usr.BackColor = System.Drawing.Color.LemonChiffon
        Me.HO_usr.Enabled = False
        Me.HO_usr.ForeColor = System.Drawing.Color.Black
        Me.HO_usr.Location = New System.Drawing.Point(94, 65)
        Me.HO_usr.Name = "HO_usr"
        Me.HO_usr.Size = New System.Drawing.Size(367, 20)
        Me.HO_usr.TabIndex = 4
        Me.HO_usr.BELNEZA_AllineaTestoEditatoaDX = False
        Me.HO_usr.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.HO_usr.BELNEZA_consentiZeroIniziale = True
        Me.HO_usr.BELNEZA_ConvalidaTestoEditato = False
        Me.HO_usr.BELNEZA_limiteImmissioneCaratteriTotali = 1000
        Me.HO_usr.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.HO_usr.BELNEZA_RossoSeNegativo = True
        Me.HO_usr.BELNEZA_Segno = False
        '
        'HO_url
        '
        Me.HO_url.BackColor = System.Drawing.Color.LemonChiffon
        Me.HO_url.Enabled = False
        Me.HO_url.ForeColor = System.Drawing.Color.Black
        Me.HO_url.Location = New System.Drawing.Point(94, 40)
        Me.HO_url.Name = "HO_url"
        Me.HO_url.Size = New System.Drawing.Size(367, 20)
        Me.HO_url.TabIndex = 1
        Me.HO_url.BELNEZA_AllineaTestoEditatoaDX = False
        Me.HO_url.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.HO_url.BELNEZA_consentiZeroIniziale = True
        Me.HO_url.BELNEZA_ConvalidaTestoEditato = False
        Me.HO_url.BELNEZA_limiteImmissioneCaratteriTotali = 4000
        Me.HO_url.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.HO_url.BELNEZA_RossoSeNegativo = True
        Me.HO_url.BELNEZA_Segno = False
        '
        'PEC_mailADE
        '
        Me.PEC_mailADE.BackColor = System.Drawing.Color.LemonChiffon
        Me.PEC_mailADE.Enabled = False
        Me.PEC_mailADE.ForeColor = System.Drawing.Color.Black
        Me.PEC_mailADE.Location = New System.Drawing.Point(94, 220)
        Me.PEC_mailADE.Name = "PEC_mailADE"
        Me.PEC_mailADE.Size = New System.Drawing.Size(239, 20)
        Me.PEC_mailADE.TabIndex = 8
        Me.PEC_mailADE.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PEC_mailADE.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.PEC_mailADE.BELNEZA_consentiZeroIniziale = True
        Me.PEC_mailADE.BELNEZA_ConvalidaTestoEditato = False
        Me.PEC_mailADE.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.PEC_mailADE.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PEC_mailADE.BELNEZA_RossoSeNegativo = True
        Me.PEC_mailADE.BELNEZA_Segno = False
        '
        'PEC_pwd
        '
        Me.PEC_pwd.BackColor = System.Drawing.Color.LemonChiffon
        Me.PEC_pwd.Enabled = False
        Me.PEC_pwd.ForeColor = System.Drawing.Color.Black
        Me.PEC_pwd.Location = New System.Drawing.Point(94, 141)
        Me.PEC_pwd.Name = "PEC_pwd"
        Me.PEC_pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PEC_pwd.Size = New System.Drawing.Size(367, 20)
        Me.PEC_pwd.TabIndex = 5
        Me.PEC_pwd.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PEC_pwd.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.PEC_pwd.BELNEZA_consentiZeroIniziale = True
        Me.PEC_pwd.BELNEZA_ConvalidaTestoEditato = False
        Me.PEC_pwd.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.PEC_pwd.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PEC_pwd.BELNEZA_RossoSeNegativo = True
        Me.PEC_pwd.BELNEZA_Segno = False
        '
        'PEC_usr
        '
        Me.PEC_usr.BackColor = System.Drawing.Color.LemonChiffon
        Me.PEC_usr.Enabled = False
        Me.PEC_usr.ForeColor = System.Drawing.Color.Black
        Me.PEC_usr.Location = New System.Drawing.Point(94, 116)
        Me.PEC_usr.Name = "PEC_usr"
        Me.PEC_usr.Size = New System.Drawing.Size(367, 20)
        Me.PEC_usr.TabIndex = 4
        Me.PEC_usr.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PEC_usr.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.PEC_usr.BELNEZA_consentiZeroIniziale = True
        Me.PEC_usr.BELNEZA_ConvalidaTestoEditato = False
        Me.PEC_usr.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.PEC_usr.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PEC_usr.BELNEZA_RossoSeNegativo = True
        Me.PEC_usr.BELNEZA_Segno = False
        '
        'PEC_porta
        '
        Me.PEC_porta.BackColor = System.Drawing.Color.LemonChiffon
        Me.PEC_porta.Enabled = False
        Me.PEC_porta.ForeColor = System.Drawing.Color.Black
        Me.PEC_porta.Location = New System.Drawing.Point(95, 90)
        Me.PEC_porta.Name = "PEC_porta"
        Me.PEC_porta.Size = New System.Drawing.Size(51, 20)
        Me.PEC_porta.TabIndex = 3
        Me.PEC_porta.Text = "0"
        Me.PEC_porta.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PEC_porta.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(73)
        Me.PEC_porta.BELNEZA_consentiZeroIniziale = True
        Me.PEC_porta.BELNEZA_ConvalidaTestoEditato = False
        Me.PEC_porta.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.PEC_porta.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PEC_porta.BELNEZA_RossoSeNegativo = True
        Me.PEC_porta.BELNEZA_Segno = False
        '
        'PEC_smtp
        '
        Me.PEC_smtp.BackColor = System.Drawing.Color.LemonChiffon
        Me.PEC_smtp.Enabled = False
        Me.PEC_smtp.ForeColor = System.Drawing.Color.Black
        Me.PEC_smtp.Location = New System.Drawing.Point(94, 65)
        Me.PEC_smtp.Name = "PEC_smtp"
        Me.PEC_smtp.Size = New System.Drawing.Size(367, 20)
        Me.PEC_smtp.TabIndex = 2
        Me.PEC_smtp.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PEC_smtp.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.PEC_smtp.BELNEZA_consentiZeroIniziale = True
        Me.PEC_smtp.BELNEZA_ConvalidaTestoEditato = False
        Me.PEC_smtp.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.PEC_smtp.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PEC_smtp.BELNEZA_RossoSeNegativo = True
        Me.PEC_smtp.BELNEZA_Segno = False
        '
        'PECmailMittente
        '
        Me.PECmailMittente.BackColor = System.Drawing.Color.LemonChiffon
        Me.PECmailMittente.Enabled = False
        Me.PECmailMittente.ForeColor = System.Drawing.Color.Black
        Me.PECmailMittente.Location = New System.Drawing.Point(94, 40)
        Me.PECmailMittente.Name = "PECmailMittente"
        Me.PECmailMittente.Size = New System.Drawing.Size(367, 20)
        Me.PECmailMittente.TabIndex = 1
        Me.PECmailMittente.BELNEZA_AllineaTestoEditatoaDX = False
        Me.PECmailMittente.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.PECmailMittente.BELNEZA_consentiZeroIniziale = True
        Me.PECmailMittente.BELNEZA_ConvalidaTestoEditato = False
        Me.PECmailMittente.BELNEZA_limiteImmissioneCaratteriTotali = 256
        Me.PECmailMittente.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.PECmailMittente.BELNEZA_RossoSeNegativo = True
        Me.PECmailMittente.BELNEZA_Segno = False
        '
        'A213_Esercente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(522, 628)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me.ID_DB)
        Me.Controls.Add(Me._bnSalva)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "    Dati Rivendita"
        Me._gbDatiAna.ResumeLayout(False)
        Me._gbDatiAna.PerformLayout()
        Me._REA_gb.ResumeLayout(False)
        Me._REA_gb.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me._SO_gb.ResumeLayout(False)
        Me._SO_gb.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.SE_gb.ResumeLayout(False)
        Me.SE_gb.PerformLayout()
        Me.SEM_gb.ResumeLayout(False)
        Me.SEM_gb.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me._RF_gb.ResumeLayout(False)
        Me._RF_gb.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.HO_gb.ResumeLayout(False)
        Me.HO_gb.PerformLayout()
        Me._PEC_gb.ResumeLayout(False)
        Me._PEC_gb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
