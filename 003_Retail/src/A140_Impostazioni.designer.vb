Partial Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._tb_impostazioni = New System.Windows.Forms.TabControl()
        Me._tb_generali = New System.Windows.Forms.TabPage()
        Me._gb_impogenerali = New System.Windows.Forms.GroupBox()
        Me._pct = New System.Windows.Forms.PictureBox()
        Me._chk_leggi_bilance = New System.Windows.Forms.CheckBox()
        Me._lbl_limite_scontrino = New System.Windows.Forms.Label()
        Me._txt_limite_scontrino = New System.Windows.Forms.TextBox()
        Me._chk_login = New System.Windows.Forms.CheckBox()
        Me._cmb_skin = New System.Windows.Forms.ComboBox()
        Me._chk_decimali = New System.Windows.Forms.CheckBox()
        Me._lbl_skin = New System.Windows.Forms.Label()
        Me._lbl_lingua = New System.Windows.Forms.Label()
        Me._cmb_lingua = New System.Windows.Forms.ComboBox()
        Me._gb_intestazione = New System.Windows.Forms.GroupBox()
        Me._lbl_rag_soc = New System.Windows.Forms.Label()
        Me._lbl_prov = New System.Windows.Forms.Label()
        Me._lbl_via = New System.Windows.Forms.Label()
        Me._txt_rag_soc = New System.Windows.Forms.TextBox()
        Me._lbl_citta = New System.Windows.Forms.Label()
        Me._txt_prov = New System.Windows.Forms.TextBox()
        Me._lbl_cap = New System.Windows.Forms.Label()
        Me._txt_citta = New System.Windows.Forms.TextBox()
        Me._txt_cap = New System.Windows.Forms.TextBox()
        Me._txt_via = New System.Windows.Forms.TextBox()
        Me._tb_specifici = New System.Windows.Forms.TabPage()
        Me._gb_valoriBollati = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._txt_vbfax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._txt_vb_mail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._txt_vb_cell = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._txt_vbcodicecliente = New System.Windows.Forms.TextBox()
        Me._gb_confezioni = New System.Windows.Forms.GroupBox()
        Me._txt_livello_giac = New System.Windows.Forms.TextBox()
        Me._lbl_livello_giac = New System.Windows.Forms.Label()
        Me._txt_n_conf = New System.Windows.Forms.TextBox()
        Me._lbl_n_conf = New System.Windows.Forms.Label()
        Me._gb_tabacchi = New System.Windows.Forms.GroupBox()
        Me._chk_esporta_su_excel = New System.Windows.Forms.CheckBox()
        Me._txt_nome_file_xls = New System.Windows.Forms.TextBox()
        Me._lbl_nome_file_xls = New System.Windows.Forms.Label()
        Me._txt_percorso_xls = New System.Windows.Forms.TextBox()
        Me._lbl_percorso_xls = New System.Windows.Forms.Label()
        Me._txt_nome = New System.Windows.Forms.TextBox()
        Me._txt_riv = New System.Windows.Forms.TextBox()
        Me._lbl_riv = New System.Windows.Forms.Label()
        Me._txt_comune = New System.Windows.Forms.TextBox()
        Me._txt_cognome = New System.Windows.Forms.TextBox()
        Me._txt_tel = New System.Windows.Forms.TextBox()
        Me._txt_codcliente = New System.Windows.Forms.TextBox()
        Me._txt_deposito = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._lbl_tel = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me._lbl_comune = New System.Windows.Forms.Label()
        Me._lbl_codcliente = New System.Windows.Forms.Label()
        Me._lbl_deposito = New System.Windows.Forms.Label()
        Me._tb_specifici2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me._gb_funzioni = New System.Windows.Forms.GroupBox()
        Me._cmb_documento = New System.Windows.Forms.ComboBox()
        Me._lbl_documento = New System.Windows.Forms.Label()
        Me._chk_log_assenti = New System.Windows.Forms.CheckBox()
        Me._chk_sconto_esenti = New System.Windows.Forms.CheckBox()
        Me._chk_comande = New System.Windows.Forms.CheckBox()
        Me._tb_operazioniArchivi = New System.Windows.Forms.TabPage()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._rb_listinoDiDefault = New System.Windows.Forms.RadioButton()
        Me._rbLiStinoPermanente = New System.Windows.Forms.RadioButton()
        Me._rb_turniAutomatici = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._chk_MisterUp = New System.Windows.Forms.CheckBox()
        Me._chk_Gunnebo = New System.Windows.Forms.CheckBox()
        Me._gbRistorante = New System.Windows.Forms.GroupBox()
        Me._chkCopertoRicNumeri = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txt_CopertoCodprodotto = New System.Windows.Forms.TextBox()
        Me._chkCopertoState = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me._chk_AbilitaStatVendite = New System.Windows.Forms.CheckBox()
        Me._txt_castelletto = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_ggArrivo = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_ggFabbisogno = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_ggStatistica = New Retail.textBoxCustomPlus(Me.components)
        Me._chk_reintegro = New System.Windows.Forms.CheckBox()
        Me._chk_codiciTabacchiSoloNumerici = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me._txtPLUS_AumentoPercentuale = New Retail.textBoxCustomPlus(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me._chk_tipoStatVendite = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me._cmb_documenti = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me._txt_immagine = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me._txt_nomePulsante = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me._cmb_tiporiordino = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me._cmb_fornitore = New System.Windows.Forms.ComboBox()
        Me._bn_inserisci = New System.Windows.Forms.Button()
        Me._dgv_ordini_fast = New System.Windows.Forms.DataGridView()
        Me._bnAggiorna = New System.Windows.Forms.Button()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me._tb_impostazioni.SuspendLayout()
        Me._tb_generali.SuspendLayout()
        Me._gb_impogenerali.SuspendLayout()
        CType(Me._pct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_intestazione.SuspendLayout()
        Me._tb_specifici.SuspendLayout()
        Me._gb_valoriBollati.SuspendLayout()
        Me._gb_confezioni.SuspendLayout()
        Me._gb_tabacchi.SuspendLayout()
        Me._tb_specifici2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me._gb_funzioni.SuspendLayout()
        Me._tb_operazioniArchivi.SuspendLayout()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._gbRistorante.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me._dgv_ordini_fast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_tb_impostazioni
        '
        Me._tb_impostazioni.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me._tb_impostazioni.Controls.Add(Me._tb_generali)
        Me._tb_impostazioni.Controls.Add(Me._tb_specifici)
        Me._tb_impostazioni.Controls.Add(Me._tb_specifici2)
        Me._tb_impostazioni.Controls.Add(Me._tb_operazioniArchivi)
        Me._tb_impostazioni.Controls.Add(Me.TabPage1)
        Me._tb_impostazioni.ItemSize = New System.Drawing.Size(253, 32)
        Me._tb_impostazioni.Location = New System.Drawing.Point(8, 1)
        Me._tb_impostazioni.Name = "_tb_impostazioni"
        Me._tb_impostazioni.Padding = New System.Drawing.Point(20, 10)
        Me._tb_impostazioni.SelectedIndex = 0
        Me._tb_impostazioni.Size = New System.Drawing.Size(522, 424)
        Me._tb_impostazioni.TabIndex = 0
        '
        '_tb_generali
        '
        Me._tb_generali.Controls.Add(Me._gb_impogenerali)
        Me._tb_generali.Controls.Add(Me._gb_intestazione)
        Me._tb_generali.Location = New System.Drawing.Point(4, 36)
        Me._tb_generali.Name = "_tb_generali"
        Me._tb_generali.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_generali.Size = New System.Drawing.Size(514, 384)
        Me._tb_generali.TabIndex = 0
        Me._tb_generali.Text = "Generali"
        Me._tb_generali.UseVisualStyleBackColor = True
        '
        '_gb_impogenerali
        '
        Me._gb_impogenerali.Controls.Add(Me._pct)
        Me._gb_impogenerali.Controls.Add(Me._chk_leggi_bilance)
        Me._gb_impogenerali.Controls.Add(Me._lbl_limite_scontrino)
        Me._gb_impogenerali.Controls.Add(Me._txt_limite_scontrino)
        Me._gb_impogenerali.Controls.Add(Me._chk_login)
        Me._gb_impogenerali.Controls.Add(Me._cmb_skin)
        Me._gb_impogenerali.Controls.Add(Me._chk_decimali)
        Me._gb_impogenerali.Controls.Add(Me._lbl_skin)
        Me._gb_impogenerali.Controls.Add(Me._lbl_lingua)
        Me._gb_impogenerali.Controls.Add(Me._cmb_lingua)
        Me._gb_impogenerali.Location = New System.Drawing.Point(6, 164)
        Me._gb_impogenerali.Name = "_gb_impogenerali"
        Me._gb_impogenerali.Size = New System.Drawing.Size(503, 202)
        Me._gb_impogenerali.TabIndex = 22
        Me._gb_impogenerali.TabStop = False
        Me._gb_impogenerali.Text = "Impostazioni Generali"
        '
        '_pct
        '
        Me._pct.Location = New System.Drawing.Point(245, 13)
        Me._pct.Name = "_pct"
        Me._pct.Size = New System.Drawing.Size(250, 183)
        Me._pct.TabIndex = 2
        Me._pct.TabStop = False
        '
        '_chk_leggi_bilance
        '
        Me._chk_leggi_bilance.AutoSize = True
        Me._chk_leggi_bilance.Location = New System.Drawing.Point(121, 108)
        Me._chk_leggi_bilance.Name = "_chk_leggi_bilance"
        Me._chk_leggi_bilance.Size = New System.Drawing.Size(107, 17)
        Me._chk_leggi_bilance.TabIndex = 24
        Me._chk_leggi_bilance.Text = "Leggi BC Bilance"
        Me._chk_leggi_bilance.UseVisualStyleBackColor = True
        '
        '_lbl_limite_scontrino
        '
        Me._lbl_limite_scontrino.AutoSize = True
        Me._lbl_limite_scontrino.Location = New System.Drawing.Point(6, 155)
        Me._lbl_limite_scontrino.Name = "_lbl_limite_scontrino"
        Me._lbl_limite_scontrino.Size = New System.Drawing.Size(113, 13)
        Me._lbl_limite_scontrino.TabIndex = 23
        Me._lbl_limite_scontrino.Text = "Limite Totale scontrino"
        '
        '_txt_limite_scontrino
        '
        Me._txt_limite_scontrino.Location = New System.Drawing.Point(9, 173)
        Me._txt_limite_scontrino.Name = "_txt_limite_scontrino"
        Me._txt_limite_scontrino.Size = New System.Drawing.Size(161, 20)
        Me._txt_limite_scontrino.TabIndex = 22
        '
        '_chk_login
        '
        Me._chk_login.AutoSize = True
        Me._chk_login.Location = New System.Drawing.Point(355, 155)
        Me._chk_login.Name = "_chk_login"
        Me._chk_login.Size = New System.Drawing.Size(83, 17)
        Me._chk_login.TabIndex = 21
        Me._chk_login.Text = "Abilita Login"
        Me._chk_login.UseVisualStyleBackColor = True
        Me._chk_login.Visible = False
        '
        '_cmb_skin
        '
        Me._cmb_skin.FormattingEnabled = True
        Me._cmb_skin.Location = New System.Drawing.Point(9, 32)
        Me._cmb_skin.Name = "_cmb_skin"
        Me._cmb_skin.Size = New System.Drawing.Size(161, 21)
        Me._cmb_skin.TabIndex = 0
        '
        '_chk_decimali
        '
        Me._chk_decimali.AutoSize = True
        Me._chk_decimali.Location = New System.Drawing.Point(9, 108)
        Me._chk_decimali.Name = "_chk_decimali"
        Me._chk_decimali.Size = New System.Drawing.Size(106, 17)
        Me._chk_decimali.TabIndex = 20
        Me._chk_decimali.Text = "Abilita 4 Decimali"
        Me._chk_decimali.UseVisualStyleBackColor = True
        '
        '_lbl_skin
        '
        Me._lbl_skin.AutoSize = True
        Me._lbl_skin.Location = New System.Drawing.Point(6, 16)
        Me._lbl_skin.Name = "_lbl_skin"
        Me._lbl_skin.Size = New System.Drawing.Size(28, 13)
        Me._lbl_skin.TabIndex = 1
        Me._lbl_skin.Text = "Skin"
        '
        '_lbl_lingua
        '
        Me._lbl_lingua.AutoSize = True
        Me._lbl_lingua.Location = New System.Drawing.Point(8, 58)
        Me._lbl_lingua.Name = "_lbl_lingua"
        Me._lbl_lingua.Size = New System.Drawing.Size(39, 13)
        Me._lbl_lingua.TabIndex = 3
        Me._lbl_lingua.Text = "Lingua"
        '
        '_cmb_lingua
        '
        Me._cmb_lingua.FormattingEnabled = True
        Me._cmb_lingua.Location = New System.Drawing.Point(9, 75)
        Me._cmb_lingua.Name = "_cmb_lingua"
        Me._cmb_lingua.Size = New System.Drawing.Size(161, 21)
        Me._cmb_lingua.TabIndex = 4
        '
        '_gb_intestazione
        '
        Me._gb_intestazione.Controls.Add(Me._lbl_rag_soc)
        Me._gb_intestazione.Controls.Add(Me._lbl_prov)
        Me._gb_intestazione.Controls.Add(Me._lbl_via)
        Me._gb_intestazione.Controls.Add(Me._txt_rag_soc)
        Me._gb_intestazione.Controls.Add(Me._lbl_citta)
        Me._gb_intestazione.Controls.Add(Me._txt_prov)
        Me._gb_intestazione.Controls.Add(Me._lbl_cap)
        Me._gb_intestazione.Controls.Add(Me._txt_citta)
        Me._gb_intestazione.Controls.Add(Me._txt_cap)
        Me._gb_intestazione.Controls.Add(Me._txt_via)
        Me._gb_intestazione.Location = New System.Drawing.Point(6, 6)
        Me._gb_intestazione.Name = "_gb_intestazione"
        Me._gb_intestazione.Size = New System.Drawing.Size(503, 152)
        Me._gb_intestazione.TabIndex = 19
        Me._gb_intestazione.TabStop = False
        Me._gb_intestazione.Text = "Intestazione Software e Documenti"
        '
        '_lbl_rag_soc
        '
        Me._lbl_rag_soc.AutoSize = True
        Me._lbl_rag_soc.Location = New System.Drawing.Point(6, 18)
        Me._lbl_rag_soc.Name = "_lbl_rag_soc"
        Me._lbl_rag_soc.Size = New System.Drawing.Size(85, 13)
        Me._lbl_rag_soc.TabIndex = 5
        Me._lbl_rag_soc.Text = "Ragione Sociale"
        '
        '_lbl_prov
        '
        Me._lbl_prov.AutoSize = True
        Me._lbl_prov.Location = New System.Drawing.Point(352, 60)
        Me._lbl_prov.Name = "_lbl_prov"
        Me._lbl_prov.Size = New System.Drawing.Size(51, 13)
        Me._lbl_prov.TabIndex = 18
        Me._lbl_prov.Text = "Provincia"
        '
        '_lbl_via
        '
        Me._lbl_via.AutoSize = True
        Me._lbl_via.Location = New System.Drawing.Point(4, 58)
        Me._lbl_via.Name = "_lbl_via"
        Me._lbl_via.Size = New System.Drawing.Size(22, 13)
        Me._lbl_via.TabIndex = 6
        Me._lbl_via.Text = "Via"
        '
        '_txt_rag_soc
        '
        Me._txt_rag_soc.Location = New System.Drawing.Point(7, 34)
        Me._txt_rag_soc.Name = "_txt_rag_soc"
        Me._txt_rag_soc.Size = New System.Drawing.Size(490, 20)
        Me._txt_rag_soc.TabIndex = 7
        '
        '_lbl_citta
        '
        Me._lbl_citta.AutoSize = True
        Me._lbl_citta.Location = New System.Drawing.Point(112, 100)
        Me._lbl_citta.Name = "_lbl_citta"
        Me._lbl_citta.Size = New System.Drawing.Size(28, 13)
        Me._lbl_citta.TabIndex = 16
        Me._lbl_citta.Text = "Città"
        '
        '_txt_prov
        '
        Me._txt_prov.Location = New System.Drawing.Point(355, 75)
        Me._txt_prov.Name = "_txt_prov"
        Me._txt_prov.Size = New System.Drawing.Size(142, 20)
        Me._txt_prov.TabIndex = 8
        '
        '_lbl_cap
        '
        Me._lbl_cap.AutoSize = True
        Me._lbl_cap.Location = New System.Drawing.Point(6, 98)
        Me._lbl_cap.Name = "_lbl_cap"
        Me._lbl_cap.Size = New System.Drawing.Size(26, 13)
        Me._lbl_cap.TabIndex = 15
        Me._lbl_cap.Text = "Cap"
        '
        '_txt_citta
        '
        Me._txt_citta.Location = New System.Drawing.Point(115, 116)
        Me._txt_citta.Name = "_txt_citta"
        Me._txt_citta.Size = New System.Drawing.Size(382, 20)
        Me._txt_citta.TabIndex = 9
        '
        '_txt_cap
        '
        Me._txt_cap.Location = New System.Drawing.Point(7, 116)
        Me._txt_cap.Name = "_txt_cap"
        Me._txt_cap.Size = New System.Drawing.Size(100, 20)
        Me._txt_cap.TabIndex = 10
        '
        '_txt_via
        '
        Me._txt_via.Location = New System.Drawing.Point(7, 75)
        Me._txt_via.Name = "_txt_via"
        Me._txt_via.Size = New System.Drawing.Size(337, 20)
        Me._txt_via.TabIndex = 11
        '
        '_tb_specifici
        '
        Me._tb_specifici.Controls.Add(Me._gb_valoriBollati)
        Me._tb_specifici.Controls.Add(Me._gb_confezioni)
        Me._tb_specifici.Controls.Add(Me._gb_tabacchi)
        Me._tb_specifici.Cursor = System.Windows.Forms.Cursors.Default
        Me._tb_specifici.Location = New System.Drawing.Point(4, 36)
        Me._tb_specifici.Name = "_tb_specifici"
        Me._tb_specifici.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_specifici.Size = New System.Drawing.Size(514, 384)
        Me._tb_specifici.TabIndex = 1
        Me._tb_specifici.Text = "Specifici I"
        Me._tb_specifici.UseVisualStyleBackColor = True
        '
        '_gb_valoriBollati
        '
        Me._gb_valoriBollati.Controls.Add(Me.Label8)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vbfax)
        Me._gb_valoriBollati.Controls.Add(Me.Label7)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vb_mail)
        Me._gb_valoriBollati.Controls.Add(Me.Label6)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vb_cell)
        Me._gb_valoriBollati.Controls.Add(Me.Label2)
        Me._gb_valoriBollati.Controls.Add(Me._txt_vbcodicecliente)
        Me._gb_valoriBollati.Location = New System.Drawing.Point(5, 249)
        Me._gb_valoriBollati.Name = "_gb_valoriBollati"
        Me._gb_valoriBollati.Size = New System.Drawing.Size(503, 115)
        Me._gb_valoriBollati.TabIndex = 17
        Me._gb_valoriBollati.TabStop = False
        Me._gb_valoriBollati.Text = "Parametri Aggiuntivi per Richiesta valori Bollati"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Fax"
        '
        '_txt_vbfax
        '
        Me._txt_vbfax.Location = New System.Drawing.Point(7, 80)
        Me._txt_vbfax.Name = "_txt_vbfax"
        Me._txt_vbfax.Size = New System.Drawing.Size(130, 20)
        Me._txt_vbfax.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(148, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "E - mail"
        '
        '_txt_vb_mail
        '
        Me._txt_vb_mail.Location = New System.Drawing.Point(149, 39)
        Me._txt_vb_mail.Name = "_txt_vb_mail"
        Me._txt_vb_mail.Size = New System.Drawing.Size(172, 20)
        Me._txt_vb_mail.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(326, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Cellulare"
        '
        '_txt_vb_cell
        '
        Me._txt_vb_cell.Location = New System.Drawing.Point(327, 39)
        Me._txt_vb_cell.Name = "_txt_vb_cell"
        Me._txt_vb_cell.Size = New System.Drawing.Size(170, 20)
        Me._txt_vb_cell.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Codice Cliente"
        '
        '_txt_vbcodicecliente
        '
        Me._txt_vbcodicecliente.Location = New System.Drawing.Point(7, 39)
        Me._txt_vbcodicecliente.Name = "_txt_vbcodicecliente"
        Me._txt_vbcodicecliente.Size = New System.Drawing.Size(130, 20)
        Me._txt_vbcodicecliente.TabIndex = 10
        '
        '_gb_confezioni
        '
        Me._gb_confezioni.Controls.Add(Me._txt_livello_giac)
        Me._gb_confezioni.Controls.Add(Me._lbl_livello_giac)
        Me._gb_confezioni.Controls.Add(Me._txt_n_conf)
        Me._gb_confezioni.Controls.Add(Me._lbl_n_conf)
        Me._gb_confezioni.Location = New System.Drawing.Point(6, 168)
        Me._gb_confezioni.Name = "_gb_confezioni"
        Me._gb_confezioni.Size = New System.Drawing.Size(254, 75)
        Me._gb_confezioni.TabIndex = 15
        Me._gb_confezioni.TabStop = False
        Me._gb_confezioni.Text = "Scarta Confezioni"
        '
        '_txt_livello_giac
        '
        Me._txt_livello_giac.Location = New System.Drawing.Point(12, 37)
        Me._txt_livello_giac.Name = "_txt_livello_giac"
        Me._txt_livello_giac.Size = New System.Drawing.Size(49, 20)
        Me._txt_livello_giac.TabIndex = 10
        '
        '_lbl_livello_giac
        '
        Me._lbl_livello_giac.AutoSize = True
        Me._lbl_livello_giac.Location = New System.Drawing.Point(9, 21)
        Me._lbl_livello_giac.Name = "_lbl_livello_giac"
        Me._lbl_livello_giac.Size = New System.Drawing.Size(88, 13)
        Me._lbl_livello_giac.TabIndex = 9
        Me._lbl_livello_giac.Text = "Livello Giacenza "
        '
        '_txt_n_conf
        '
        Me._txt_n_conf.Location = New System.Drawing.Point(168, 37)
        Me._txt_n_conf.Name = "_txt_n_conf"
        Me._txt_n_conf.Size = New System.Drawing.Size(55, 20)
        Me._txt_n_conf.TabIndex = 12
        '
        '_lbl_n_conf
        '
        Me._lbl_n_conf.AutoSize = True
        Me._lbl_n_conf.Location = New System.Drawing.Point(165, 21)
        Me._lbl_n_conf.Name = "_lbl_n_conf"
        Me._lbl_n_conf.Size = New System.Drawing.Size(77, 13)
        Me._lbl_n_conf.TabIndex = 11
        Me._lbl_n_conf.Text = "Scarta N° conf"
        '
        '_gb_tabacchi
        '
        Me._gb_tabacchi.Controls.Add(Me._chk_esporta_su_excel)
        Me._gb_tabacchi.Controls.Add(Me._txt_nome_file_xls)
        Me._gb_tabacchi.Controls.Add(Me._lbl_nome_file_xls)
        Me._gb_tabacchi.Controls.Add(Me._txt_percorso_xls)
        Me._gb_tabacchi.Controls.Add(Me._lbl_percorso_xls)
        Me._gb_tabacchi.Controls.Add(Me._txt_nome)
        Me._gb_tabacchi.Controls.Add(Me._txt_riv)
        Me._gb_tabacchi.Controls.Add(Me._lbl_riv)
        Me._gb_tabacchi.Controls.Add(Me._txt_comune)
        Me._gb_tabacchi.Controls.Add(Me._txt_cognome)
        Me._gb_tabacchi.Controls.Add(Me._txt_tel)
        Me._gb_tabacchi.Controls.Add(Me._txt_codcliente)
        Me._gb_tabacchi.Controls.Add(Me._txt_deposito)
        Me._gb_tabacchi.Controls.Add(Me.Label14)
        Me._gb_tabacchi.Controls.Add(Me._lbl_tel)
        Me._gb_tabacchi.Controls.Add(Me.Label15)
        Me._gb_tabacchi.Controls.Add(Me._lbl_comune)
        Me._gb_tabacchi.Controls.Add(Me._lbl_codcliente)
        Me._gb_tabacchi.Controls.Add(Me._lbl_deposito)
        Me._gb_tabacchi.Location = New System.Drawing.Point(6, 6)
        Me._gb_tabacchi.Name = "_gb_tabacchi"
        Me._gb_tabacchi.Size = New System.Drawing.Size(503, 160)
        Me._gb_tabacchi.TabIndex = 0
        Me._gb_tabacchi.TabStop = False
        Me._gb_tabacchi.Text = "Logista - U88 - U88 DataFax"
        '
        '_chk_esporta_su_excel
        '
        Me._chk_esporta_su_excel.AutoSize = True
        Me._chk_esporta_su_excel.Location = New System.Drawing.Point(7, 123)
        Me._chk_esporta_su_excel.Name = "_chk_esporta_su_excel"
        Me._chk_esporta_su_excel.Size = New System.Drawing.Size(105, 17)
        Me._chk_esporta_su_excel.TabIndex = 19
        Me._chk_esporta_su_excel.Text = "Esporta su Excel"
        Me._chk_esporta_su_excel.UseVisualStyleBackColor = True
        '
        '_txt_nome_file_xls
        '
        Me._txt_nome_file_xls.Location = New System.Drawing.Point(394, 122)
        Me._txt_nome_file_xls.Name = "_txt_nome_file_xls"
        Me._txt_nome_file_xls.Size = New System.Drawing.Size(98, 20)
        Me._txt_nome_file_xls.TabIndex = 18
        '
        '_lbl_nome_file_xls
        '
        Me._lbl_nome_file_xls.AutoSize = True
        Me._lbl_nome_file_xls.Location = New System.Drawing.Point(391, 106)
        Me._lbl_nome_file_xls.Name = "_lbl_nome_file_xls"
        Me._lbl_nome_file_xls.Size = New System.Drawing.Size(101, 13)
        Me._lbl_nome_file_xls.TabIndex = 17
        Me._lbl_nome_file_xls.Text = "Nome file ordine .xls"
        '
        '_txt_percorso_xls
        '
        Me._txt_percorso_xls.Location = New System.Drawing.Point(122, 122)
        Me._txt_percorso_xls.Name = "_txt_percorso_xls"
        Me._txt_percorso_xls.Size = New System.Drawing.Size(266, 20)
        Me._txt_percorso_xls.TabIndex = 16
        '
        '_lbl_percorso_xls
        '
        Me._lbl_percorso_xls.AutoSize = True
        Me._lbl_percorso_xls.Location = New System.Drawing.Point(122, 106)
        Me._lbl_percorso_xls.Name = "_lbl_percorso_xls"
        Me._lbl_percorso_xls.Size = New System.Drawing.Size(181, 13)
        Me._lbl_percorso_xls.TabIndex = 15
        Me._lbl_percorso_xls.Text = "Percorso esportazione File ordine .xls"
        '
        '_txt_nome
        '
        Me._txt_nome.Location = New System.Drawing.Point(312, 80)
        Me._txt_nome.Name = "_txt_nome"
        Me._txt_nome.Size = New System.Drawing.Size(183, 20)
        Me._txt_nome.TabIndex = 14
        '
        '_txt_riv
        '
        Me._txt_riv.Location = New System.Drawing.Point(409, 37)
        Me._txt_riv.Name = "_txt_riv"
        Me._txt_riv.Size = New System.Drawing.Size(86, 20)
        Me._txt_riv.TabIndex = 13
        '
        '_lbl_riv
        '
        Me._lbl_riv.AutoSize = True
        Me._lbl_riv.Location = New System.Drawing.Point(406, 21)
        Me._lbl_riv.Name = "_lbl_riv"
        Me._lbl_riv.Size = New System.Drawing.Size(67, 13)
        Me._lbl_riv.TabIndex = 4
        Me._lbl_riv.Text = "N° Rivendita"
        '
        '_txt_comune
        '
        Me._txt_comune.Location = New System.Drawing.Point(237, 37)
        Me._txt_comune.Name = "_txt_comune"
        Me._txt_comune.Size = New System.Drawing.Size(166, 20)
        Me._txt_comune.TabIndex = 12
        '
        '_txt_cognome
        '
        Me._txt_cognome.Location = New System.Drawing.Point(122, 80)
        Me._txt_cognome.Name = "_txt_cognome"
        Me._txt_cognome.Size = New System.Drawing.Size(184, 20)
        Me._txt_cognome.TabIndex = 10
        '
        '_txt_tel
        '
        Me._txt_tel.Location = New System.Drawing.Point(6, 80)
        Me._txt_tel.Name = "_txt_tel"
        Me._txt_tel.Size = New System.Drawing.Size(110, 20)
        Me._txt_tel.TabIndex = 9
        '
        '_txt_codcliente
        '
        Me._txt_codcliente.Location = New System.Drawing.Point(142, 37)
        Me._txt_codcliente.Name = "_txt_codcliente"
        Me._txt_codcliente.Size = New System.Drawing.Size(89, 20)
        Me._txt_codcliente.TabIndex = 11
        '
        '_txt_deposito
        '
        Me._txt_deposito.Location = New System.Drawing.Point(6, 37)
        Me._txt_deposito.Name = "_txt_deposito"
        Me._txt_deposito.Size = New System.Drawing.Size(130, 20)
        Me._txt_deposito.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(309, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Nome"
        '
        '_lbl_tel
        '
        Me._lbl_tel.AutoSize = True
        Me._lbl_tel.Location = New System.Drawing.Point(6, 63)
        Me._lbl_tel.Name = "_lbl_tel"
        Me._lbl_tel.Size = New System.Drawing.Size(49, 13)
        Me._lbl_tel.TabIndex = 5
        Me._lbl_tel.Text = "Telefono"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(122, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Cognome"
        '
        '_lbl_comune
        '
        Me._lbl_comune.AutoSize = True
        Me._lbl_comune.Location = New System.Drawing.Point(234, 21)
        Me._lbl_comune.Name = "_lbl_comune"
        Me._lbl_comune.Size = New System.Drawing.Size(46, 13)
        Me._lbl_comune.TabIndex = 3
        Me._lbl_comune.Text = "Comune"
        '
        '_lbl_codcliente
        '
        Me._lbl_codcliente.AutoSize = True
        Me._lbl_codcliente.Location = New System.Drawing.Point(139, 20)
        Me._lbl_codcliente.Name = "_lbl_codcliente"
        Me._lbl_codcliente.Size = New System.Drawing.Size(72, 13)
        Me._lbl_codcliente.TabIndex = 2
        Me._lbl_codcliente.Text = "CodiceCliente"
        '
        '_lbl_deposito
        '
        Me._lbl_deposito.AutoSize = True
        Me._lbl_deposito.Location = New System.Drawing.Point(6, 21)
        Me._lbl_deposito.Name = "_lbl_deposito"
        Me._lbl_deposito.Size = New System.Drawing.Size(49, 13)
        Me._lbl_deposito.TabIndex = 0
        Me._lbl_deposito.Text = "Deposito"
        '
        '_tb_specifici2
        '
        Me._tb_specifici2.Controls.Add(Me.GroupBox3)
        Me._tb_specifici2.Controls.Add(Me._gb_funzioni)
        Me._tb_specifici2.Location = New System.Drawing.Point(4, 36)
        Me._tb_specifici2.Name = "_tb_specifici2"
        Me._tb_specifici2.Size = New System.Drawing.Size(514, 384)
        Me._tb_specifici2.TabIndex = 3
        Me._tb_specifici2.Text = "Specifici II"
        Me._tb_specifici2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me._cmbListaEsercenti)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(7, 113)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(500, 86)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Assegna alla postazione l'Esercente di default "
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 19)
        Me.Label3.TabIndex = 303
        Me.Label3.Text = "Lista Esercenti"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(10, 41)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(484, 28)
        Me._cmbListaEsercenti.TabIndex = 302
        '
        '_gb_funzioni
        '
        Me._gb_funzioni.Controls.Add(Me._cmb_documento)
        Me._gb_funzioni.Controls.Add(Me._lbl_documento)
        Me._gb_funzioni.Controls.Add(Me._chk_log_assenti)
        Me._gb_funzioni.Controls.Add(Me._chk_sconto_esenti)
        Me._gb_funzioni.Controls.Add(Me._chk_comande)
        Me._gb_funzioni.Location = New System.Drawing.Point(4, 4)
        Me._gb_funzioni.Name = "_gb_funzioni"
        Me._gb_funzioni.Size = New System.Drawing.Size(503, 103)
        Me._gb_funzioni.TabIndex = 18
        Me._gb_funzioni.TabStop = False
        Me._gb_funzioni.Text = "Funzioni In Vendita"
        '
        '_cmb_documento
        '
        Me._cmb_documento.FormattingEnabled = True
        Me._cmb_documento.Location = New System.Drawing.Point(9, 38)
        Me._cmb_documento.Name = "_cmb_documento"
        Me._cmb_documento.Size = New System.Drawing.Size(214, 21)
        Me._cmb_documento.TabIndex = 13
        '
        '_lbl_documento
        '
        Me._lbl_documento.AutoSize = True
        Me._lbl_documento.Location = New System.Drawing.Point(6, 20)
        Me._lbl_documento.Name = "_lbl_documento"
        Me._lbl_documento.Size = New System.Drawing.Size(110, 13)
        Me._lbl_documento.TabIndex = 14
        Me._lbl_documento.Text = "Documento di Default"
        '
        '_chk_log_assenti
        '
        Me._chk_log_assenti.AutoSize = True
        Me._chk_log_assenti.Location = New System.Drawing.Point(276, 77)
        Me._chk_log_assenti.Name = "_chk_log_assenti"
        Me._chk_log_assenti.Size = New System.Drawing.Size(199, 17)
        Me._chk_log_assenti.TabIndex = 1
        Me._chk_log_assenti.Text = "Traccia Vendita Articoli Non Presenti"
        Me._chk_log_assenti.UseVisualStyleBackColor = True
        '
        '_chk_sconto_esenti
        '
        Me._chk_sconto_esenti.AutoSize = True
        Me._chk_sconto_esenti.Location = New System.Drawing.Point(276, 36)
        Me._chk_sconto_esenti.Name = "_chk_sconto_esenti"
        Me._chk_sconto_esenti.Size = New System.Drawing.Size(137, 17)
        Me._chk_sconto_esenti.TabIndex = 0
        Me._chk_sconto_esenti.Text = "Abilita Sconto su Esenti"
        Me._chk_sconto_esenti.UseVisualStyleBackColor = True
        '
        '_chk_comande
        '
        Me._chk_comande.AutoSize = True
        Me._chk_comande.Location = New System.Drawing.Point(276, 56)
        Me._chk_comande.Name = "_chk_comande"
        Me._chk_comande.Size = New System.Drawing.Size(153, 17)
        Me._chk_comande.TabIndex = 2
        Me._chk_comande.Text = "Invio Automatico Comande"
        Me._chk_comande.UseVisualStyleBackColor = True
        '
        '_tb_operazioniArchivi
        '
        Me._tb_operazioniArchivi.Controls.Add(Me._dgv_ListaXDescrizione)
        Me._tb_operazioniArchivi.Controls.Add(Me.GroupBox2)
        Me._tb_operazioniArchivi.Controls.Add(Me.GroupBox1)
        Me._tb_operazioniArchivi.Controls.Add(Me._gbRistorante)
        Me._tb_operazioniArchivi.Location = New System.Drawing.Point(4, 36)
        Me._tb_operazioniArchivi.Name = "_tb_operazioniArchivi"
        Me._tb_operazioniArchivi.Padding = New System.Windows.Forms.Padding(3)
        Me._tb_operazioniArchivi.Size = New System.Drawing.Size(514, 384)
        Me._tb_operazioniArchivi.TabIndex = 2
        Me._tb_operazioniArchivi.Text = "Specifici III"
        Me._tb_operazioniArchivi.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle12
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(15, 201)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(169, 116)
        Me._dgv_ListaXDescrizione.TabIndex = 253
        Me._dgv_ListaXDescrizione.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._rb_listinoDiDefault)
        Me.GroupBox2.Controls.Add(Me._rbLiStinoPermanente)
        Me.GroupBox2.Controls.Add(Me._rb_turniAutomatici)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(501, 95)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gestione Turni  -- Listini"
        '
        '_rb_listinoDiDefault
        '
        Me._rb_listinoDiDefault.AutoSize = True
        Me._rb_listinoDiDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._rb_listinoDiDefault.Location = New System.Drawing.Point(12, 65)
        Me._rb_listinoDiDefault.Name = "_rb_listinoDiDefault"
        Me._rb_listinoDiDefault.Size = New System.Drawing.Size(335, 20)
        Me._rb_listinoDiDefault.TabIndex = 26
        Me._rb_listinoDiDefault.TabStop = True
        Me._rb_listinoDiDefault.Text = "Imposta Sempre il Listino Predefinito dell'Anagrafica"
        Me._rb_listinoDiDefault.UseVisualStyleBackColor = True
        '
        '_rbLiStinoPermanente
        '
        Me._rbLiStinoPermanente.AutoSize = True
        Me._rbLiStinoPermanente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._rbLiStinoPermanente.Location = New System.Drawing.Point(12, 42)
        Me._rbLiStinoPermanente.Name = "_rbLiStinoPermanente"
        Me._rbLiStinoPermanente.Size = New System.Drawing.Size(272, 20)
        Me._rbLiStinoPermanente.TabIndex = 25
        Me._rbLiStinoPermanente.TabStop = True
        Me._rbLiStinoPermanente.Text = "Imposta Sempre l'Ultimo Listino Utilizzato "
        Me._rbLiStinoPermanente.UseVisualStyleBackColor = True
        '
        '_rb_turniAutomatici
        '
        Me._rb_turniAutomatici.AutoSize = True
        Me._rb_turniAutomatici.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._rb_turniAutomatici.Location = New System.Drawing.Point(12, 19)
        Me._rb_turniAutomatici.Name = "_rb_turniAutomatici"
        Me._rb_turniAutomatici.Size = New System.Drawing.Size(178, 20)
        Me._rb_turniAutomatici.TabIndex = 24
        Me._rb_turniAutomatici.TabStop = True
        Me._rb_turniAutomatici.Text = "Imposta i Turni Automatici"
        Me._rb_turniAutomatici.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._chk_MisterUp)
        Me.GroupBox1.Controls.Add(Me._chk_Gunnebo)
        Me.GroupBox1.Location = New System.Drawing.Point(306, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(201, 182)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Abilitazione Dispositivi Cassa"
        '
        '_chk_MisterUp
        '
        Me._chk_MisterUp.AutoSize = True
        Me._chk_MisterUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_MisterUp.Location = New System.Drawing.Point(6, 74)
        Me._chk_MisterUp.Name = "_chk_MisterUp"
        Me._chk_MisterUp.Size = New System.Drawing.Size(191, 20)
        Me._chk_MisterUp.TabIndex = 4
        Me._chk_MisterUp.Text = "Abilita Dispositivo MisterUp"
        Me._chk_MisterUp.UseVisualStyleBackColor = True
        '
        '_chk_Gunnebo
        '
        Me._chk_Gunnebo.AutoSize = True
        Me._chk_Gunnebo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_Gunnebo.Location = New System.Drawing.Point(6, 22)
        Me._chk_Gunnebo.Name = "_chk_Gunnebo"
        Me._chk_Gunnebo.Size = New System.Drawing.Size(192, 20)
        Me._chk_Gunnebo.TabIndex = 1
        Me._chk_Gunnebo.Text = "Abilita Dispositivo Gunnebo"
        Me._chk_Gunnebo.UseVisualStyleBackColor = True
        '
        '_gbRistorante
        '
        Me._gbRistorante.Controls.Add(Me._chkCopertoRicNumeri)
        Me._gbRistorante.Controls.Add(Me.Label1)
        Me._gbRistorante.Controls.Add(Me._txt_CopertoCodprodotto)
        Me._gbRistorante.Controls.Add(Me._chkCopertoState)
        Me._gbRistorante.Location = New System.Drawing.Point(6, 107)
        Me._gbRistorante.Name = "_gbRistorante"
        Me._gbRistorante.Size = New System.Drawing.Size(294, 182)
        Me._gbRistorante.TabIndex = 24
        Me._gbRistorante.TabStop = False
        Me._gbRistorante.Text = "Impostazioni Ristorante"
        '
        '_chkCopertoRicNumeri
        '
        Me._chkCopertoRicNumeri.AutoSize = True
        Me._chkCopertoRicNumeri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCopertoRicNumeri.Location = New System.Drawing.Point(138, 24)
        Me._chkCopertoRicNumeri.Name = "_chkCopertoRicNumeri"
        Me._chkCopertoRicNumeri.Size = New System.Drawing.Size(146, 20)
        Me._chkCopertoRicNumeri.TabIndex = 22
        Me._chkCopertoRicNumeri.Text = "Richiesta N° Coperti"
        Me._chkCopertoRicNumeri.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(6, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Articolo per Coperto"
        '
        '_txt_CopertoCodprodotto
        '
        Me._txt_CopertoCodprodotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_CopertoCodprodotto.Location = New System.Drawing.Point(8, 72)
        Me._txt_CopertoCodprodotto.Name = "_txt_CopertoCodprodotto"
        Me._txt_CopertoCodprodotto.Size = New System.Drawing.Size(170, 22)
        Me._txt_CopertoCodprodotto.TabIndex = 21
        Me._txt_CopertoCodprodotto.Visible = False
        '
        '_chkCopertoState
        '
        Me._chkCopertoState.AutoSize = True
        Me._chkCopertoState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCopertoState.Location = New System.Drawing.Point(8, 24)
        Me._chkCopertoState.Name = "_chkCopertoState"
        Me._chkCopertoState.Size = New System.Drawing.Size(115, 20)
        Me._chkCopertoState.TabIndex = 5
        Me._chkCopertoState.Text = "Abilita Coperto"
        Me._chkCopertoState.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me._chk_AbilitaStatVendite)
        Me.TabPage1.Controls.Add(Me._txt_castelletto)
        Me.TabPage1.Controls.Add(Me._txt_ggArrivo)
        Me.TabPage1.Controls.Add(Me._txt_ggFabbisogno)
        Me.TabPage1.Controls.Add(Me._txt_ggStatistica)
        Me.TabPage1.Controls.Add(Me._chk_reintegro)
        Me.TabPage1.Controls.Add(Me._chk_codiciTabacchiSoloNumerici)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me._txtPLUS_AumentoPercentuale)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me._chk_tipoStatVendite)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me._cmb_documenti)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me._txt_immagine)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me._txt_nomePulsante)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me._cmb_tiporiordino)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me._cmb_fornitore)
        Me.TabPage1.Controls.Add(Me._bn_inserisci)
        Me.TabPage1.Controls.Add(Me._dgv_ordini_fast)
        Me.TabPage1.Location = New System.Drawing.Point(4, 36)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(514, 384)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Ordini Fast"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(3, 304)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(208, 18)
        Me.Label19.TabIndex = 412
        Me.Label19.Text = "Visualizza Venduto :"
        '
        '_chk_AbilitaStatVendite
        '
        Me._chk_AbilitaStatVendite.AutoSize = True
        Me._chk_AbilitaStatVendite.Location = New System.Drawing.Point(309, 304)
        Me._chk_AbilitaStatVendite.Name = "_chk_AbilitaStatVendite"
        Me._chk_AbilitaStatVendite.Size = New System.Drawing.Size(15, 14)
        Me._chk_AbilitaStatVendite.TabIndex = 411
        Me._chk_AbilitaStatVendite.UseVisualStyleBackColor = True
        '
        '_txt_castelletto
        '
        Me._txt_castelletto.ForeColor = System.Drawing.Color.Black
        Me._txt_castelletto.Location = New System.Drawing.Point(245, 255)
        Me._txt_castelletto.Name = "_txt_castelletto"
        Me._txt_castelletto.Size = New System.Drawing.Size(74, 20)
        Me._txt_castelletto.TabIndex = 410
        Me._txt_castelletto.Text = "0"
        Me._txt_castelletto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_castelletto.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_castelletto.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_castelletto.BELNEZA_consentiZeroIniziale = True
        Me._txt_castelletto.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_castelletto.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_castelletto.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_castelletto.BELNEZA_RossoSeNegativo = True
        Me._txt_castelletto.BELNEZA_Segno = False
        '
        '_txt_ggArrivo
        '
        Me._txt_ggArrivo.ForeColor = System.Drawing.Color.Black
        Me._txt_ggArrivo.Location = New System.Drawing.Point(280, 231)
        Me._txt_ggArrivo.Name = "_txt_ggArrivo"
        Me._txt_ggArrivo.Size = New System.Drawing.Size(39, 20)
        Me._txt_ggArrivo.TabIndex = 409
        Me._txt_ggArrivo.Text = "0"
        Me._txt_ggArrivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_ggArrivo.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_ggArrivo.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_ggArrivo.BELNEZA_consentiZeroIniziale = True
        Me._txt_ggArrivo.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_ggArrivo.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_ggArrivo.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_ggArrivo.BELNEZA_RossoSeNegativo = True
        Me._txt_ggArrivo.BELNEZA_Segno = False
        '
        '_txt_ggFabbisogno
        '
        Me._txt_ggFabbisogno.ForeColor = System.Drawing.Color.Black
        Me._txt_ggFabbisogno.Location = New System.Drawing.Point(93, 255)
        Me._txt_ggFabbisogno.Name = "_txt_ggFabbisogno"
        Me._txt_ggFabbisogno.Size = New System.Drawing.Size(39, 20)
        Me._txt_ggFabbisogno.TabIndex = 408
        Me._txt_ggFabbisogno.Text = "0"
        Me._txt_ggFabbisogno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_ggFabbisogno.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_ggFabbisogno.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_ggFabbisogno.BELNEZA_consentiZeroIniziale = True
        Me._txt_ggFabbisogno.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_ggFabbisogno.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_ggFabbisogno.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_ggFabbisogno.BELNEZA_RossoSeNegativo = True
        Me._txt_ggFabbisogno.BELNEZA_Segno = False
        '
        '_txt_ggStatistica
        '
        Me._txt_ggStatistica.ForeColor = System.Drawing.Color.Black
        Me._txt_ggStatistica.Location = New System.Drawing.Point(93, 230)
        Me._txt_ggStatistica.Name = "_txt_ggStatistica"
        Me._txt_ggStatistica.Size = New System.Drawing.Size(39, 20)
        Me._txt_ggStatistica.TabIndex = 407
        Me._txt_ggStatistica.Text = "0"
        Me._txt_ggStatistica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_ggStatistica.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_ggStatistica.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_ggStatistica.BELNEZA_consentiZeroIniziale = False
        Me._txt_ggStatistica.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_ggStatistica.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_ggStatistica.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_ggStatistica.BELNEZA_RossoSeNegativo = True
        Me._txt_ggStatistica.BELNEZA_Segno = False
        '
        '_chk_reintegro
        '
        Me._chk_reintegro.AutoSize = True
        Me._chk_reintegro.Location = New System.Drawing.Point(309, 363)
        Me._chk_reintegro.Name = "_chk_reintegro"
        Me._chk_reintegro.Size = New System.Drawing.Size(15, 14)
        Me._chk_reintegro.TabIndex = 391
        Me._chk_reintegro.UseVisualStyleBackColor = True
        '
        '_chk_codiciTabacchiSoloNumerici
        '
        Me._chk_codiciTabacchiSoloNumerici.AutoSize = True
        Me._chk_codiciTabacchiSoloNumerici.Location = New System.Drawing.Point(309, 344)
        Me._chk_codiciTabacchiSoloNumerici.Name = "_chk_codiciTabacchiSoloNumerici"
        Me._chk_codiciTabacchiSoloNumerici.Size = New System.Drawing.Size(15, 14)
        Me._chk_codiciTabacchiSoloNumerici.TabIndex = 406
        Me._chk_codiciTabacchiSoloNumerici.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(3, 344)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(252, 20)
        Me.Label22.TabIndex = 405
        Me.Label22.Text = "Codici Prodotti SOLO Numerici :"
        '
        '_txtPLUS_AumentoPercentuale
        '
        Me._txtPLUS_AumentoPercentuale.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_AumentoPercentuale.Location = New System.Drawing.Point(276, 279)
        Me._txtPLUS_AumentoPercentuale.Name = "_txtPLUS_AumentoPercentuale"
        Me._txtPLUS_AumentoPercentuale.Size = New System.Drawing.Size(43, 20)
        Me._txtPLUS_AumentoPercentuale.TabIndex = 404
        Me._txtPLUS_AumentoPercentuale.Text = "0"
        Me._txtPLUS_AumentoPercentuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_AumentoPercentuale.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_AumentoPercentuale.BELNEZA_caratteriConsentiti = "D"c
        Me._txtPLUS_AumentoPercentuale.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_AumentoPercentuale.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_AumentoPercentuale.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPLUS_AumentoPercentuale.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtPLUS_AumentoPercentuale.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_AumentoPercentuale.BELNEZA_Segno = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 281)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(252, 18)
        Me.Label17.TabIndex = 403
        Me.Label17.Text = "Aumento % sul Venduto  :"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 363)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(264, 18)
        Me.Label16.TabIndex = 402
        Me.Label16.Text = "NO reintegro Scorta Sicurezza"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(3, 324)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(283, 18)
        Me.Label18.TabIndex = 401
        Me.Label18.Text = "Visualizza Venduto Solo in Articoli Singoli :"
        '
        '_chk_tipoStatVendite
        '
        Me._chk_tipoStatVendite.AutoSize = True
        Me._chk_tipoStatVendite.Location = New System.Drawing.Point(309, 324)
        Me._chk_tipoStatVendite.Name = "_chk_tipoStatVendite"
        Me._chk_tipoStatVendite.Size = New System.Drawing.Size(15, 14)
        Me._chk_tipoStatVendite.TabIndex = 400
        Me._chk_tipoStatVendite.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(350, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 13)
        Me.Label20.TabIndex = 398
        Me.Label20.Text = "Documento da Creare"
        '
        '_cmb_documenti
        '
        Me._cmb_documenti.FormattingEnabled = True
        Me._cmb_documenti.Location = New System.Drawing.Point(353, 23)
        Me._cmb_documenti.Name = "_cmb_documenti"
        Me._cmb_documenti.Size = New System.Drawing.Size(142, 21)
        Me._cmb_documenti.TabIndex = 399
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(152, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 13)
        Me.Label21.TabIndex = 397
        Me.Label21.Text = "Immagine"
        '
        '_txt_immagine
        '
        Me._txt_immagine.Location = New System.Drawing.Point(155, 23)
        Me._txt_immagine.Name = "_txt_immagine"
        Me._txt_immagine.Size = New System.Drawing.Size(142, 20)
        Me._txt_immagine.TabIndex = 396
        Me._txt_immagine.Text = " "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(79, 13)
        Me.Label23.TabIndex = 395
        Me.Label23.Text = "Nome Pulsante"
        '
        '_txt_nomePulsante
        '
        Me._txt_nomePulsante.Location = New System.Drawing.Point(7, 23)
        Me._txt_nomePulsante.Name = "_txt_nomePulsante"
        Me._txt_nomePulsante.Size = New System.Drawing.Size(142, 20)
        Me._txt_nomePulsante.TabIndex = 394
        Me._txt_nomePulsante.Text = " "
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(183, 235)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 13)
        Me.Label24.TabIndex = 393
        Me.Label24.Text = "Gg Arrivo Merce"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(184, 258)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 392
        Me.Label25.Text = "Fido"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 258)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 390
        Me.Label26.Text = "Gg Fabbisogno"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 235)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 388
        Me.Label27.Text = "Gg Statistica"
        '
        '_cmb_tiporiordino
        '
        Me._cmb_tiporiordino.FormattingEnabled = True
        Me._cmb_tiporiordino.Location = New System.Drawing.Point(178, 207)
        Me._cmb_tiporiordino.Name = "_cmb_tiporiordino"
        Me._cmb_tiporiordino.Size = New System.Drawing.Size(141, 21)
        Me._cmb_tiporiordino.TabIndex = 389
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 210)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 13)
        Me.Label28.TabIndex = 387
        Me.Label28.Text = "Tipo Riordino"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 191)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 13)
        Me.Label29.TabIndex = 384
        Me.Label29.Text = "Fornitore"
        '
        '_cmb_fornitore
        '
        Me._cmb_fornitore.FormattingEnabled = True
        Me._cmb_fornitore.Location = New System.Drawing.Point(58, 183)
        Me._cmb_fornitore.Name = "_cmb_fornitore"
        Me._cmb_fornitore.Size = New System.Drawing.Size(261, 21)
        Me._cmb_fornitore.TabIndex = 386
        '
        '_bn_inserisci
        '
        Me._bn_inserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_inserisci.ForeColor = System.Drawing.Color.White
        Me._bn_inserisci.Location = New System.Drawing.Point(377, 226)
        Me._bn_inserisci.Name = "_bn_inserisci"
        Me._bn_inserisci.Size = New System.Drawing.Size(118, 92)
        Me._bn_inserisci.TabIndex = 385
        Me._bn_inserisci.Text = "INSERISCI MODELLO ORDINE FAST"
        Me._bn_inserisci.UseVisualStyleBackColor = False
        '
        '_dgv_ordini_fast
        '
        Me._dgv_ordini_fast.AllowUserToAddRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ordini_fast.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_ordini_fast.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ordini_fast.DefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_ordini_fast.Location = New System.Drawing.Point(7, 49)
        Me._dgv_ordini_fast.Name = "_dgv_ordini_fast"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ordini_fast.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me._dgv_ordini_fast.Size = New System.Drawing.Size(488, 118)
        Me._dgv_ordini_fast.TabIndex = 383
        '
        '_bnAggiorna
        '
        Me._bnAggiorna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAggiorna.ForeColor = System.Drawing.Color.White
        Me._bnAggiorna.Location = New System.Drawing.Point(167, 431)
        Me._bnAggiorna.Name = "_bnAggiorna"
        Me._bnAggiorna.Size = New System.Drawing.Size(193, 32)
        Me._bnAggiorna.TabIndex = 28
        Me._bnAggiorna.Text = "AGGIORNA"
        Me._bnAggiorna.UseVisualStyleBackColor = False
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFile"
        '
        'A140_Impostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(538, 472)
        Me.Controls.Add(Me._bnAggiorna)
        Me.Controls.Add(Me._tb_impostazioni)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = NOMEFORM
        Me._tb_impostazioni.ResumeLayout(False)
        Me._tb_generali.ResumeLayout(False)
        Me._gb_impogenerali.ResumeLayout(False)
        Me._gb_impogenerali.PerformLayout()
        CType(Me._pct, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_intestazione.ResumeLayout(False)
        Me._gb_intestazione.PerformLayout()
        Me._tb_specifici.ResumeLayout(False)
        Me._gb_valoriBollati.ResumeLayout(False)
        Me._gb_valoriBollati.PerformLayout()
        Me._gb_confezioni.ResumeLayout(False)
        Me._gb_confezioni.PerformLayout()
        Me._gb_tabacchi.ResumeLayout(False)
        Me._gb_tabacchi.PerformLayout()
        Me._tb_specifici2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me._gb_funzioni.ResumeLayout(False)
        Me._gb_funzioni.PerformLayout()
        Me._tb_operazioniArchivi.ResumeLayout(False)
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._gbRistorante.ResumeLayout(False)
        Me._gbRistorante.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me._dgv_ordini_fast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
