Partial Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A080_DispositiviStampa))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._chkVisualizzaSubtotaleDisplay = New System.Windows.Forms.CheckBox()
        Me._tbcGenerale = New System.Windows.Forms.TabControl()
        Me._tbpDispositivi = New System.Windows.Forms.TabPage()
        Me._lblIndirizzoIP = New System.Windows.Forms.Label()
        Me._cmbSottotipoMisuratore = New System.Windows.Forms.ComboBox()
        Me._txtDisplaySize = New System.Windows.Forms.TextBox()
        Me._lblDisplayRighe = New System.Windows.Forms.Label()
        Me._lblDisplaySize = New System.Windows.Forms.Label()
        Me._txtDisplayRighe = New System.Windows.Forms.TextBox()
        Me._rdbMin80mm = New System.Windows.Forms.RadioButton()
        Me._rdb80mm = New System.Windows.Forms.RadioButton()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._lblRulloCarta = New System.Windows.Forms.Label()
        Me._lblPercorsoChiaveRegistro = New System.Windows.Forms.Label()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._cmbStampantiDiSistema = New System.Windows.Forms.ComboBox()
        Me._btnPath = New System.Windows.Forms.Button()
        Me._grbComunicazioneSeriale = New System.Windows.Forms.GroupBox()
        Me._lblFlusso = New System.Windows.Forms.Label()
        Me._rdbFlusso03 = New System.Windows.Forms.RadioButton()
        Me._rdbFlusso02 = New System.Windows.Forms.RadioButton()
        Me._rdbFlusso01 = New System.Windows.Forms.RadioButton()
        Me._lblVelocita = New System.Windows.Forms.Label()
        Me._lblStato = New System.Windows.Forms.Label()
        Me._TxtStop = New System.Windows.Forms.TextBox()
        Me._TxtDato = New System.Windows.Forms.TextBox()
        Me._TxtVelocita = New System.Windows.Forms.TextBox()
        Me._lblParita = New System.Windows.Forms.Label()
        Me._lblDato = New System.Windows.Forms.Label()
        Me._TxtParita = New System.Windows.Forms.TextBox()
        Me._cmbTipoMisuratore = New System.Windows.Forms.ComboBox()
        Me._TxtPercorso = New System.Windows.Forms.TextBox()
        Me._grbNumReg = New System.Windows.Forms.GroupBox()
        Me._rdbNumReg4 = New System.Windows.Forms.RadioButton()
        Me._rdbNumReg3 = New System.Windows.Forms.RadioButton()
        Me._rdbNumReg2 = New System.Windows.Forms.RadioButton()
        Me._rdbNumReg1 = New System.Windows.Forms.RadioButton()
        Me._ChkScNoFisc = New System.Windows.Forms.CheckBox()
        Me._CmbPorta = New System.Windows.Forms.ComboBox()
        Me._lblTipoMisuratore = New System.Windows.Forms.Label()
        Me._lblCom = New System.Windows.Forms.Label()
        Me._lblNomeStampante = New System.Windows.Forms.Label()
        Me._lblPercorso = New System.Windows.Forms.Label()
        Me._lblSottotipoMisuratore = New System.Windows.Forms.Label()
        Me._tbpAssociazioneCategorie = New System.Windows.Forms.TabPage()
        Me._dgvCategorieComande = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me._btnRimuoviTutteCategorieComandeRisto = New System.Windows.Forms.Button()
        Me._btnAggiungiATutteCategorieLibereComandeRisto = New System.Windows.Forms.Button()
        Me._btnAggiungiATutteCategorieLibereComande = New System.Windows.Forms.Button()
        Me._btnRimuoviTutteCategorieComande = New System.Windows.Forms.Button()
        Me._rdbComande = New System.Windows.Forms.RadioButton()
        Me._btnRimuoviTutteCategorieInfoSec = New System.Windows.Forms.Button()
        Me._btnRimuoviTutteCategorieProspetto = New System.Windows.Forms.Button()
        Me._btnRimuoviTutteCategoriePreconto = New System.Windows.Forms.Button()
        Me._btnAggiungiATutteCategorieLibereInfoSec = New System.Windows.Forms.Button()
        Me._rdbInfoSecondarie = New System.Windows.Forms.RadioButton()
        Me._btnAggiungiATutteCategorieLibereProspetto = New System.Windows.Forms.Button()
        Me._lsvCategorieInfoSec = New Retail.ListViewPlus()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._rdbProspetti = New System.Windows.Forms.RadioButton()
        Me._btnAggiungiATutteCategorieLiberePreconto = New System.Windows.Forms.Button()
        Me._lsvCategorieProspetti = New Retail.ListViewPlus()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._rdbPreconti = New System.Windows.Forms.RadioButton()
        Me._rdbScontrini = New System.Windows.Forms.RadioButton()
        Me._lsvCategoriePreconti = New Retail.ListViewPlus()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._btnRimuoviTutteCategorie = New System.Windows.Forms.Button()
        Me._btnAggiungiATutteCategorieLibere = New System.Windows.Forms.Button()
        Me._lsvCategorieRegistratori = New Retail.ListViewPlus()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lblGiallo = New System.Windows.Forms.Label()
        Me._lblRosso = New System.Windows.Forms.Label()
        Me._lblVerde = New System.Windows.Forms.Label()
        Me._lblCeleste = New System.Windows.Forms.Label()
        Me._lblViola = New System.Windows.Forms.Label()
        Me._tbpSuddivisioneComande = New System.Windows.Forms.TabPage()
        Me._btnResetSuddivisione = New System.Windows.Forms.Button()
        Me._lsvSuddivisioneComande = New Retail.ListViewPlus()
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._tbpImpostazioni = New System.Windows.Forms.TabPage()
        Me._txtCodaProspetto = New System.Windows.Forms.TextBox()
        Me._lblCodaProspetto = New System.Windows.Forms.Label()
        Me._btnSalvaImpostazioniProspetto = New System.Windows.Forms.Button()
        Me._lblIntestazioneProspetto = New System.Windows.Forms.Label()
        Me._txtIntestazioneProspetto = New System.Windows.Forms.TextBox()
        Me._chkVisualizzaArticoliDisplay = New System.Windows.Forms.CheckBox()
        Me._btnDefault = New System.Windows.Forms.Button()
        Me._txtCodicePostazione = New System.Windows.Forms.TextBox()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._fbdPath = New System.Windows.Forms.FolderBrowserDialog()
        Me._chkUsaPerRapporti = New System.Windows.Forms.CheckBox()
        Me._lblPhotoEuro = New System.Windows.Forms.Label()
        Me._lblPhotoEuroBack = New System.Windows.Forms.Label()
        Me._cmbPortaPhotoEuro = New System.Windows.Forms.ComboBox()
        Me._cmbPortaAzzurra = New System.Windows.Forms.ComboBox()
        Me._lblAzzurraBack = New System.Windows.Forms.Label()
        Me._pcbAzzurra = New System.Windows.Forms.PictureBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._lsvRegCassa = New Retail.ListViewPlus()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._tbcGenerale.SuspendLayout()
        Me._tbpDispositivi.SuspendLayout()
        Me._grbComunicazioneSeriale.SuspendLayout()
        Me._grbNumReg.SuspendLayout()
        Me._tbpAssociazioneCategorie.SuspendLayout()
        CType(Me._dgvCategorieComande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbpSuddivisioneComande.SuspendLayout()
        Me._tbpImpostazioni.SuspendLayout()
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_chkVisualizzaSubtotaleDisplay
        '
        Me._chkVisualizzaSubtotaleDisplay.ForeColor = System.Drawing.Color.White
        Me._chkVisualizzaSubtotaleDisplay.Location = New System.Drawing.Point(526, 97)
        Me._chkVisualizzaSubtotaleDisplay.Name = "_chkVisualizzaSubtotaleDisplay"
        Me._chkVisualizzaSubtotaleDisplay.Size = New System.Drawing.Size(130, 49)
        Me._chkVisualizzaSubtotaleDisplay.TabIndex = 13
        Me._chkVisualizzaSubtotaleDisplay.Text = "Visualizza il subtotale nel display"
        Me._chkVisualizzaSubtotaleDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkVisualizzaSubtotaleDisplay.UseVisualStyleBackColor = True
        '
        '_tbcGenerale
        '
        Me._tbcGenerale.Controls.Add(Me._tbpDispositivi)
        Me._tbcGenerale.Controls.Add(Me._tbpAssociazioneCategorie)
        Me._tbcGenerale.Controls.Add(Me._tbpSuddivisioneComande)
        Me._tbcGenerale.Controls.Add(Me._tbpImpostazioni)
        Me._tbcGenerale.Location = New System.Drawing.Point(12, 162)
        Me._tbcGenerale.Name = "_tbcGenerale"
        Me._tbcGenerale.SelectedIndex = 0
        Me._tbcGenerale.Size = New System.Drawing.Size(639, 344)
        Me._tbcGenerale.TabIndex = 14
        '
        '_tbpDispositivi
        '
        Me._tbpDispositivi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpDispositivi.Controls.Add(Me._lblIndirizzoIP)
        Me._tbpDispositivi.Controls.Add(Me._cmbSottotipoMisuratore)
        Me._tbpDispositivi.Controls.Add(Me._txtDisplaySize)
        Me._tbpDispositivi.Controls.Add(Me._lblDisplayRighe)
        Me._tbpDispositivi.Controls.Add(Me._lblDisplaySize)
        Me._tbpDispositivi.Controls.Add(Me._txtDisplayRighe)
        Me._tbpDispositivi.Controls.Add(Me._rdbMin80mm)
        Me._tbpDispositivi.Controls.Add(Me._rdb80mm)
        Me._tbpDispositivi.Controls.Add(Me._bnElimina)
        Me._tbpDispositivi.Controls.Add(Me._lblRulloCarta)
        Me._tbpDispositivi.Controls.Add(Me._lblPercorsoChiaveRegistro)
        Me._tbpDispositivi.Controls.Add(Me._bnInserisce)
        Me._tbpDispositivi.Controls.Add(Me._cmbStampantiDiSistema)
        Me._tbpDispositivi.Controls.Add(Me._btnPath)
        Me._tbpDispositivi.Controls.Add(Me._grbComunicazioneSeriale)
        Me._tbpDispositivi.Controls.Add(Me._cmbTipoMisuratore)
        Me._tbpDispositivi.Controls.Add(Me._TxtPercorso)
        Me._tbpDispositivi.Controls.Add(Me._grbNumReg)
        Me._tbpDispositivi.Controls.Add(Me._ChkScNoFisc)
        Me._tbpDispositivi.Controls.Add(Me._CmbPorta)
        Me._tbpDispositivi.Controls.Add(Me._lblTipoMisuratore)
        Me._tbpDispositivi.Controls.Add(Me._lblCom)
        Me._tbpDispositivi.Controls.Add(Me._lblNomeStampante)
        Me._tbpDispositivi.Controls.Add(Me._lblPercorso)
        Me._tbpDispositivi.Controls.Add(Me._lblSottotipoMisuratore)
        Me._tbpDispositivi.Location = New System.Drawing.Point(4, 22)
        Me._tbpDispositivi.Name = "_tbpDispositivi"
        Me._tbpDispositivi.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpDispositivi.Size = New System.Drawing.Size(631, 318)
        Me._tbpDispositivi.TabIndex = 0
        Me._tbpDispositivi.Text = "Dispositivi"
        '
        '_lblIndirizzoIP
        '
        Me._lblIndirizzoIP.ForeColor = System.Drawing.Color.White
        Me._lblIndirizzoIP.Location = New System.Drawing.Point(210, 23)
        Me._lblIndirizzoIP.Name = "_lblIndirizzoIP"
        Me._lblIndirizzoIP.Size = New System.Drawing.Size(406, 13)
        Me._lblIndirizzoIP.TabIndex = 23
        Me._lblIndirizzoIP.Text = "Indirizzo IP per connessione Ethernet (Attivo solo se valorizzato)"
        Me._lblIndirizzoIP.Visible = False
        '
        '_cmbSottotipoMisuratore
        '
        Me._cmbSottotipoMisuratore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbSottotipoMisuratore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbSottotipoMisuratore.Items.AddRange(New Object() {"", "3i", "E.D.it", "Fasy", "Cassetto", "RCH ONDA SPOT"})
        Me._cmbSottotipoMisuratore.Location = New System.Drawing.Point(211, 276)
        Me._cmbSottotipoMisuratore.Name = "_cmbSottotipoMisuratore"
        Me._cmbSottotipoMisuratore.Size = New System.Drawing.Size(160, 21)
        Me._cmbSottotipoMisuratore.TabIndex = 22
        Me._cmbSottotipoMisuratore.Visible = False
        '
        '_txtDisplaySize
        '
        Me._txtDisplaySize.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDisplaySize.Location = New System.Drawing.Point(436, 194)
        Me._txtDisplaySize.Name = "_txtDisplaySize"
        Me._txtDisplaySize.Size = New System.Drawing.Size(37, 20)
        Me._txtDisplaySize.TabIndex = 17
        '
        '_lblDisplayRighe
        '
        Me._lblDisplayRighe.ForeColor = System.Drawing.Color.White
        Me._lblDisplayRighe.Location = New System.Drawing.Point(326, 220)
        Me._lblDisplayRighe.Name = "_lblDisplayRighe"
        Me._lblDisplayRighe.Size = New System.Drawing.Size(104, 20)
        Me._lblDisplayRighe.TabIndex = 16
        Me._lblDisplayRighe.Text = "Righe display:"
        '
        '_lblDisplaySize
        '
        Me._lblDisplaySize.AutoSize = True
        Me._lblDisplaySize.ForeColor = System.Drawing.Color.White
        Me._lblDisplaySize.Location = New System.Drawing.Point(326, 197)
        Me._lblDisplaySize.Name = "_lblDisplaySize"
        Me._lblDisplaySize.Size = New System.Drawing.Size(100, 13)
        Me._lblDisplaySize.TabIndex = 15
        Me._lblDisplaySize.Text = "Dimensione display:"
        '
        '_txtDisplayRighe
        '
        Me._txtDisplayRighe.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDisplayRighe.Location = New System.Drawing.Point(436, 217)
        Me._txtDisplayRighe.Name = "_txtDisplayRighe"
        Me._txtDisplayRighe.Size = New System.Drawing.Size(37, 20)
        Me._txtDisplayRighe.TabIndex = 18
        '
        '_rdbMin80mm
        '
        Me._rdbMin80mm.AutoSize = True
        Me._rdbMin80mm.Location = New System.Drawing.Point(98, 223)
        Me._rdbMin80mm.Name = "_rdbMin80mm"
        Me._rdbMin80mm.Size = New System.Drawing.Size(101, 17)
        Me._rdbMin80mm.TabIndex = 13
        Me._rdbMin80mm.Text = "minore di 80 mm"
        Me._rdbMin80mm.UseVisualStyleBackColor = True
        '
        '_rdb80mm
        '
        Me._rdb80mm.AutoSize = True
        Me._rdb80mm.Checked = True
        Me._rdb80mm.Location = New System.Drawing.Point(19, 223)
        Me._rdb80mm.Name = "_rdb80mm"
        Me._rdb80mm.Size = New System.Drawing.Size(56, 17)
        Me._rdb80mm.TabIndex = 12
        Me._rdb80mm.TabStop = True
        Me._rdb80mm.Text = "80 mm"
        Me._rdb80mm.UseVisualStyleBackColor = True
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(97, 270)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 20
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_lblRulloCarta
        '
        Me._lblRulloCarta.AutoSize = True
        Me._lblRulloCarta.ForeColor = System.Drawing.Color.White
        Me._lblRulloCarta.Location = New System.Drawing.Point(14, 197)
        Me._lblRulloCarta.Name = "_lblRulloCarta"
        Me._lblRulloCarta.Size = New System.Drawing.Size(68, 13)
        Me._lblRulloCarta.TabIndex = 11
        Me._lblRulloCarta.Text = "Rotolo carta:"
        '
        '_lblPercorsoChiaveRegistro
        '
        Me._lblPercorsoChiaveRegistro.AutoSize = True
        Me._lblPercorsoChiaveRegistro.ForeColor = System.Drawing.Color.White
        Me._lblPercorsoChiaveRegistro.Location = New System.Drawing.Point(210, 23)
        Me._lblPercorsoChiaveRegistro.Name = "_lblPercorsoChiaveRegistro"
        Me._lblPercorsoChiaveRegistro.Size = New System.Drawing.Size(247, 13)
        Me._lblPercorsoChiaveRegistro.TabIndex = 2
        Me._lblPercorsoChiaveRegistro.Text = "Percorso chiave registo di sistema standard UPOS:"
        Me._lblPercorsoChiaveRegistro.Visible = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(19, 270)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 19
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_cmbStampantiDiSistema
        '
        Me._cmbStampantiDiSistema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbStampantiDiSistema.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbStampantiDiSistema.Location = New System.Drawing.Point(213, 39)
        Me._cmbStampantiDiSistema.Name = "_cmbStampantiDiSistema"
        Me._cmbStampantiDiSistema.Size = New System.Drawing.Size(394, 21)
        Me._cmbStampantiDiSistema.TabIndex = 5
        Me._cmbStampantiDiSistema.Visible = False
        '
        '_btnPath
        '
        Me._btnPath.Location = New System.Drawing.Point(567, 39)
        Me._btnPath.Name = "_btnPath"
        Me._btnPath.Size = New System.Drawing.Size(49, 23)
        Me._btnPath.TabIndex = 7
        Me._btnPath.Text = "..."
        Me._btnPath.UseVisualStyleBackColor = True
        Me._btnPath.Visible = False
        '
        '_grbComunicazioneSeriale
        '
        Me._grbComunicazioneSeriale.Controls.Add(Me._lblFlusso)
        Me._grbComunicazioneSeriale.Controls.Add(Me._rdbFlusso03)
        Me._grbComunicazioneSeriale.Controls.Add(Me._rdbFlusso02)
        Me._grbComunicazioneSeriale.Controls.Add(Me._rdbFlusso01)
        Me._grbComunicazioneSeriale.Controls.Add(Me._lblVelocita)
        Me._grbComunicazioneSeriale.Controls.Add(Me._lblStato)
        Me._grbComunicazioneSeriale.Controls.Add(Me._TxtStop)
        Me._grbComunicazioneSeriale.Controls.Add(Me._TxtDato)
        Me._grbComunicazioneSeriale.Controls.Add(Me._TxtVelocita)
        Me._grbComunicazioneSeriale.Controls.Add(Me._lblParita)
        Me._grbComunicazioneSeriale.Controls.Add(Me._lblDato)
        Me._grbComunicazioneSeriale.Controls.Add(Me._TxtParita)
        Me._grbComunicazioneSeriale.ForeColor = System.Drawing.Color.White
        Me._grbComunicazioneSeriale.Location = New System.Drawing.Point(213, 68)
        Me._grbComunicazioneSeriale.Name = "_grbComunicazioneSeriale"
        Me._grbComunicazioneSeriale.Size = New System.Drawing.Size(394, 117)
        Me._grbComunicazioneSeriale.TabIndex = 14
        Me._grbComunicazioneSeriale.TabStop = False
        Me._grbComunicazioneSeriale.Text = "Dati comunicazione seriale"
        Me._grbComunicazioneSeriale.Visible = False
        '
        '_lblFlusso
        '
        Me._lblFlusso.ForeColor = System.Drawing.Color.White
        Me._lblFlusso.Location = New System.Drawing.Point(276, 21)
        Me._lblFlusso.Name = "_lblFlusso"
        Me._lblFlusso.Size = New System.Drawing.Size(112, 20)
        Me._lblFlusso.TabIndex = 9
        Me._lblFlusso.Text = "Controllo di flusso:"
        '
        '_rdbFlusso03
        '
        Me._rdbFlusso03.AutoSize = True
        Me._rdbFlusso03.Location = New System.Drawing.Point(281, 90)
        Me._rdbFlusso03.Name = "_rdbFlusso03"
        Me._rdbFlusso03.Size = New System.Drawing.Size(80, 17)
        Me._rdbFlusso03.TabIndex = 0
        Me._rdbFlusso03.Text = "XON/XOFF"
        Me._rdbFlusso03.UseVisualStyleBackColor = True
        '
        '_rdbFlusso02
        '
        Me._rdbFlusso02.AutoSize = True
        Me._rdbFlusso02.Location = New System.Drawing.Point(281, 67)
        Me._rdbFlusso02.Name = "_rdbFlusso02"
        Me._rdbFlusso02.Size = New System.Drawing.Size(89, 17)
        Me._rdbFlusso02.TabIndex = 11
        Me._rdbFlusso02.Text = "HARDWARE"
        Me._rdbFlusso02.UseVisualStyleBackColor = True
        '
        '_rdbFlusso01
        '
        Me._rdbFlusso01.AutoSize = True
        Me._rdbFlusso01.Checked = True
        Me._rdbFlusso01.Location = New System.Drawing.Point(281, 44)
        Me._rdbFlusso01.Name = "_rdbFlusso01"
        Me._rdbFlusso01.Size = New System.Drawing.Size(78, 17)
        Me._rdbFlusso01.TabIndex = 10
        Me._rdbFlusso01.TabStop = True
        Me._rdbFlusso01.Text = "NESSUNO"
        Me._rdbFlusso01.UseVisualStyleBackColor = True
        '
        '_lblVelocita
        '
        Me._lblVelocita.ForeColor = System.Drawing.Color.White
        Me._lblVelocita.Location = New System.Drawing.Point(15, 21)
        Me._lblVelocita.Name = "_lblVelocita"
        Me._lblVelocita.Size = New System.Drawing.Size(104, 13)
        Me._lblVelocita.TabIndex = 0
        Me._lblVelocita.Text = "Bit per secondo:"
        '
        '_lblStato
        '
        Me._lblStato.ForeColor = System.Drawing.Color.White
        Me._lblStato.Location = New System.Drawing.Point(15, 90)
        Me._lblStato.Name = "_lblStato"
        Me._lblStato.Size = New System.Drawing.Size(73, 20)
        Me._lblStato.TabIndex = 4
        Me._lblStato.Text = "Bit di stop:"
        '
        '_TxtStop
        '
        Me._TxtStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtStop.Location = New System.Drawing.Point(125, 87)
        Me._TxtStop.Name = "_TxtStop"
        Me._TxtStop.Size = New System.Drawing.Size(37, 20)
        Me._TxtStop.TabIndex = 8
        '
        '_TxtDato
        '
        Me._TxtDato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtDato.Location = New System.Drawing.Point(125, 41)
        Me._TxtDato.Name = "_TxtDato"
        Me._TxtDato.Size = New System.Drawing.Size(37, 20)
        Me._TxtDato.TabIndex = 6
        '
        '_TxtVelocita
        '
        Me._TxtVelocita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtVelocita.Location = New System.Drawing.Point(125, 18)
        Me._TxtVelocita.Name = "_TxtVelocita"
        Me._TxtVelocita.Size = New System.Drawing.Size(113, 20)
        Me._TxtVelocita.TabIndex = 5
        '
        '_lblParita
        '
        Me._lblParita.ForeColor = System.Drawing.Color.White
        Me._lblParita.Location = New System.Drawing.Point(15, 67)
        Me._lblParita.Name = "_lblParita"
        Me._lblParita.Size = New System.Drawing.Size(62, 20)
        Me._lblParita.TabIndex = 3
        Me._lblParita.Text = "Parità:"
        '
        '_lblDato
        '
        Me._lblDato.ForeColor = System.Drawing.Color.White
        Me._lblDato.Location = New System.Drawing.Point(15, 44)
        Me._lblDato.Name = "_lblDato"
        Me._lblDato.Size = New System.Drawing.Size(73, 13)
        Me._lblDato.TabIndex = 2
        Me._lblDato.Text = "Bit di dati:"
        '
        '_TxtParita
        '
        Me._TxtParita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtParita.Location = New System.Drawing.Point(125, 64)
        Me._TxtParita.Name = "_TxtParita"
        Me._TxtParita.Size = New System.Drawing.Size(37, 20)
        Me._TxtParita.TabIndex = 7
        '
        '_cmbTipoMisuratore
        '
        Me._cmbTipoMisuratore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipoMisuratore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbTipoMisuratore.Items.AddRange(New Object() {"", "OLIVETTI PRT 100F", "CUSTOM KUBE F", "EPSON FPMATE", "DITRON ZIP", "RCH SWING", "RCH GLOBE", "RCH MULTISERVIZIO", "OPOS FISCAL PRINTER", "STAMPANTE DI SISTEMA", "STAMPANTE DI SISTEMA CM", "EPSON T86F", "DATAPROCESS", "XONXOFF", "MICRELEC EDIPOS", "DISPLAY EPSON DM-D110", "DISPLAY RCH POS"})
        Me._cmbTipoMisuratore.Location = New System.Drawing.Point(15, 39)
        Me._cmbTipoMisuratore.Name = "_cmbTipoMisuratore"
        Me._cmbTipoMisuratore.Size = New System.Drawing.Size(184, 21)
        Me._cmbTipoMisuratore.TabIndex = 1
        '
        '_TxtPercorso
        '
        Me._TxtPercorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtPercorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtPercorso.Location = New System.Drawing.Point(213, 39)
        Me._TxtPercorso.Name = "_TxtPercorso"
        Me._TxtPercorso.Size = New System.Drawing.Size(348, 20)
        Me._TxtPercorso.TabIndex = 6
        Me._TxtPercorso.Visible = False
        '
        '_grbNumReg
        '
        Me._grbNumReg.Controls.Add(Me._rdbNumReg4)
        Me._grbNumReg.Controls.Add(Me._rdbNumReg3)
        Me._grbNumReg.Controls.Add(Me._rdbNumReg2)
        Me._grbNumReg.Controls.Add(Me._rdbNumReg1)
        Me._grbNumReg.Location = New System.Drawing.Point(213, 68)
        Me._grbNumReg.Name = "_grbNumReg"
        Me._grbNumReg.Size = New System.Drawing.Size(394, 117)
        Me._grbNumReg.TabIndex = 9
        Me._grbNumReg.TabStop = False
        Me._grbNumReg.Text = "Numero registratore"
        Me._grbNumReg.Visible = False
        '
        '_rdbNumReg4
        '
        Me._rdbNumReg4.AutoSize = True
        Me._rdbNumReg4.Location = New System.Drawing.Point(18, 88)
        Me._rdbNumReg4.Name = "_rdbNumReg4"
        Me._rdbNumReg4.Size = New System.Drawing.Size(31, 17)
        Me._rdbNumReg4.TabIndex = 3
        Me._rdbNumReg4.Text = "4"
        Me._rdbNumReg4.UseVisualStyleBackColor = True
        '
        '_rdbNumReg3
        '
        Me._rdbNumReg3.AutoSize = True
        Me._rdbNumReg3.Location = New System.Drawing.Point(18, 65)
        Me._rdbNumReg3.Name = "_rdbNumReg3"
        Me._rdbNumReg3.Size = New System.Drawing.Size(31, 17)
        Me._rdbNumReg3.TabIndex = 2
        Me._rdbNumReg3.Text = "3"
        Me._rdbNumReg3.UseVisualStyleBackColor = True
        '
        '_rdbNumReg2
        '
        Me._rdbNumReg2.AutoSize = True
        Me._rdbNumReg2.Location = New System.Drawing.Point(18, 42)
        Me._rdbNumReg2.Name = "_rdbNumReg2"
        Me._rdbNumReg2.Size = New System.Drawing.Size(31, 17)
        Me._rdbNumReg2.TabIndex = 1
        Me._rdbNumReg2.Text = "2"
        Me._rdbNumReg2.UseVisualStyleBackColor = True
        '
        '_rdbNumReg1
        '
        Me._rdbNumReg1.AutoSize = True
        Me._rdbNumReg1.Location = New System.Drawing.Point(18, 21)
        Me._rdbNumReg1.Name = "_rdbNumReg1"
        Me._rdbNumReg1.Size = New System.Drawing.Size(31, 17)
        Me._rdbNumReg1.TabIndex = 0
        Me._rdbNumReg1.Text = "1"
        Me._rdbNumReg1.UseVisualStyleBackColor = True
        '
        '_ChkScNoFisc
        '
        Me._ChkScNoFisc.ForeColor = System.Drawing.Color.White
        Me._ChkScNoFisc.Location = New System.Drawing.Point(21, 123)
        Me._ChkScNoFisc.Name = "_ChkScNoFisc"
        Me._ChkScNoFisc.Size = New System.Drawing.Size(148, 62)
        Me._ChkScNoFisc.TabIndex = 10
        Me._ChkScNoFisc.Text = "Abilita stampa Scontrino Non Fiscale categorie NON IMPONIBILI"
        Me._ChkScNoFisc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ChkScNoFisc.UseVisualStyleBackColor = True
        '
        '_CmbPorta
        '
        Me._CmbPorta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbPorta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmbPorta.Items.AddRange(New Object() {""})
        Me._CmbPorta.Location = New System.Drawing.Point(15, 94)
        Me._CmbPorta.Name = "_CmbPorta"
        Me._CmbPorta.Size = New System.Drawing.Size(100, 21)
        Me._CmbPorta.TabIndex = 9
        '
        '_lblTipoMisuratore
        '
        Me._lblTipoMisuratore.AutoSize = True
        Me._lblTipoMisuratore.ForeColor = System.Drawing.Color.White
        Me._lblTipoMisuratore.Location = New System.Drawing.Point(14, 23)
        Me._lblTipoMisuratore.Name = "_lblTipoMisuratore"
        Me._lblTipoMisuratore.Size = New System.Drawing.Size(82, 13)
        Me._lblTipoMisuratore.TabIndex = 0
        Me._lblTipoMisuratore.Text = "Tipo misuratore:"
        '
        '_lblCom
        '
        Me._lblCom.AutoSize = True
        Me._lblCom.ForeColor = System.Drawing.Color.White
        Me._lblCom.Location = New System.Drawing.Point(16, 78)
        Me._lblCom.Name = "_lblCom"
        Me._lblCom.Size = New System.Drawing.Size(35, 13)
        Me._lblCom.TabIndex = 8
        Me._lblCom.Text = "Porta:"
        '
        '_lblNomeStampante
        '
        Me._lblNomeStampante.AutoSize = True
        Me._lblNomeStampante.ForeColor = System.Drawing.Color.White
        Me._lblNomeStampante.Location = New System.Drawing.Point(210, 23)
        Me._lblNomeStampante.Name = "_lblNomeStampante"
        Me._lblNomeStampante.Size = New System.Drawing.Size(115, 13)
        Me._lblNomeStampante.TabIndex = 3
        Me._lblNomeStampante.Text = "Nome della stampante:"
        Me._lblNomeStampante.Visible = False
        '
        '_lblPercorso
        '
        Me._lblPercorso.AutoSize = True
        Me._lblPercorso.ForeColor = System.Drawing.Color.White
        Me._lblPercorso.Location = New System.Drawing.Point(210, 23)
        Me._lblPercorso.Name = "_lblPercorso"
        Me._lblPercorso.Size = New System.Drawing.Size(137, 13)
        Me._lblPercorso.TabIndex = 4
        Me._lblPercorso.Text = "Percorso cartella condivisa:"
        Me._lblPercorso.Visible = False
        '
        '_lblSottotipoMisuratore
        '
        Me._lblSottotipoMisuratore.AutoSize = True
        Me._lblSottotipoMisuratore.ForeColor = System.Drawing.Color.White
        Me._lblSottotipoMisuratore.Location = New System.Drawing.Point(210, 260)
        Me._lblSottotipoMisuratore.Name = "_lblSottotipoMisuratore"
        Me._lblSottotipoMisuratore.Size = New System.Drawing.Size(103, 13)
        Me._lblSottotipoMisuratore.TabIndex = 21
        Me._lblSottotipoMisuratore.Text = "Sottotipo misuratore:"
        Me._lblSottotipoMisuratore.Visible = False
        '
        '_tbpAssociazioneCategorie
        '
        Me._tbpAssociazioneCategorie.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAssociazioneCategorie.Controls.Add(Me._dgvCategorieComande)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategorieComandeRisto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLibereComandeRisto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLibereComande)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategorieComande)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._rdbComande)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategorieInfoSec)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategorieProspetto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategoriePreconto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLibereInfoSec)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._rdbInfoSecondarie)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLibereProspetto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lsvCategorieInfoSec)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._rdbProspetti)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLiberePreconto)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lsvCategorieProspetti)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._rdbPreconti)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._rdbScontrini)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lsvCategoriePreconti)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnRimuoviTutteCategorie)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._btnAggiungiATutteCategorieLibere)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lsvCategorieRegistratori)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lblGiallo)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lblRosso)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lblVerde)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lblCeleste)
        Me._tbpAssociazioneCategorie.Controls.Add(Me._lblViola)
        Me._tbpAssociazioneCategorie.Location = New System.Drawing.Point(4, 22)
        Me._tbpAssociazioneCategorie.Name = "_tbpAssociazioneCategorie"
        Me._tbpAssociazioneCategorie.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpAssociazioneCategorie.Size = New System.Drawing.Size(631, 318)
        Me._tbpAssociazioneCategorie.TabIndex = 1
        Me._tbpAssociazioneCategorie.Text = "Associazione Categorie"
        '
        '_dgvCategorieComande
        '
        Me._dgvCategorieComande.AllowUserToAddRows = False
        Me._dgvCategorieComande.AllowUserToDeleteRows = False
        Me._dgvCategorieComande.AllowUserToResizeColumns = False
        Me._dgvCategorieComande.AllowUserToResizeRows = False
        Me._dgvCategorieComande.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvCategorieComande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCategorieComande.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvCategorieComande.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvCategorieComande.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvCategorieComande.DefaultCellStyle = DataGridViewCellStyle28
        Me._dgvCategorieComande.Location = New System.Drawing.Point(12, 70)
        Me._dgvCategorieComande.MultiSelect = False
        Me._dgvCategorieComande.Name = "_dgvCategorieComande"
        Me._dgvCategorieComande.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCategorieComande.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me._dgvCategorieComande.RowHeadersVisible = False
        Me._dgvCategorieComande.RowTemplate.Height = 30
        Me._dgvCategorieComande.RowTemplate.ReadOnly = True
        Me._dgvCategorieComande.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvCategorieComande.Size = New System.Drawing.Size(470, 230)
        Me._dgvCategorieComande.TabIndex = 101
        '
        'Column0
        '
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.Color.Black
        Me.Column0.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column0.HeaderText = "Codice"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 80
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "PRODOTTO"
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column1.HeaderText = "Categoria"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "PREZZO"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column2.HeaderText = "Dispositivo di stampa"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 130
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "SCONTO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column3.HeaderText = "Porta"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "TIPOSCONTO"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.NullValue = False
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column4.HeaderText = "Evidenzia"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "ELIMINA"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Red
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.Text = "Bold"
        Me.Column5.Width = 50
        '
        '_btnRimuoviTutteCategorieComandeRisto
        '
        Me._btnRimuoviTutteCategorieComandeRisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategorieComandeRisto.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategorieComandeRisto.Name = "_btnRimuoviTutteCategorieComandeRisto"
        Me._btnRimuoviTutteCategorieComandeRisto.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategorieComandeRisto.TabIndex = 100
        Me._btnRimuoviTutteCategorieComandeRisto.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategorieComandeRisto.UseVisualStyleBackColor = False
        Me._btnRimuoviTutteCategorieComandeRisto.Visible = False
        '
        '_btnAggiungiATutteCategorieLibereComandeRisto
        '
        Me._btnAggiungiATutteCategorieLibereComandeRisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Enabled = False
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Name = "_btnAggiungiATutteCategorieLibereComandeRisto"
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLibereComandeRisto.TabIndex = 99
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLibereComandeRisto.UseVisualStyleBackColor = False
        Me._btnAggiungiATutteCategorieLibereComandeRisto.Visible = False
        '
        '_btnAggiungiATutteCategorieLibereComande
        '
        Me._btnAggiungiATutteCategorieLibereComande.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLibereComande.Enabled = False
        Me._btnAggiungiATutteCategorieLibereComande.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLibereComande.Name = "_btnAggiungiATutteCategorieLibereComande"
        Me._btnAggiungiATutteCategorieLibereComande.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLibereComande.TabIndex = 95
        Me._btnAggiungiATutteCategorieLibereComande.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLibereComande.UseVisualStyleBackColor = False
        Me._btnAggiungiATutteCategorieLibereComande.Visible = False
        '
        '_btnRimuoviTutteCategorieComande
        '
        Me._btnRimuoviTutteCategorieComande.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategorieComande.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategorieComande.Name = "_btnRimuoviTutteCategorieComande"
        Me._btnRimuoviTutteCategorieComande.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategorieComande.TabIndex = 94
        Me._btnRimuoviTutteCategorieComande.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategorieComande.UseVisualStyleBackColor = False
        Me._btnRimuoviTutteCategorieComande.Visible = False
        '
        '_rdbComande
        '
        Me._rdbComande.AutoSize = True
        Me._rdbComande.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbComande.ForeColor = System.Drawing.Color.Black
        Me._rdbComande.Location = New System.Drawing.Point(333, 24)
        Me._rdbComande.Name = "_rdbComande"
        Me._rdbComande.Size = New System.Drawing.Size(70, 17)
        Me._rdbComande.TabIndex = 91
        Me._rdbComande.Text = "Comande"
        Me._rdbComande.UseVisualStyleBackColor = False
        '
        '_btnRimuoviTutteCategorieInfoSec
        '
        Me._btnRimuoviTutteCategorieInfoSec.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategorieInfoSec.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategorieInfoSec.Name = "_btnRimuoviTutteCategorieInfoSec"
        Me._btnRimuoviTutteCategorieInfoSec.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategorieInfoSec.TabIndex = 86
        Me._btnRimuoviTutteCategorieInfoSec.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategorieInfoSec.UseVisualStyleBackColor = False
        Me._btnRimuoviTutteCategorieInfoSec.Visible = False
        '
        '_btnRimuoviTutteCategorieProspetto
        '
        Me._btnRimuoviTutteCategorieProspetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategorieProspetto.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategorieProspetto.Name = "_btnRimuoviTutteCategorieProspetto"
        Me._btnRimuoviTutteCategorieProspetto.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategorieProspetto.TabIndex = 83
        Me._btnRimuoviTutteCategorieProspetto.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategorieProspetto.UseVisualStyleBackColor = False
        Me._btnRimuoviTutteCategorieProspetto.Visible = False
        '
        '_btnRimuoviTutteCategoriePreconto
        '
        Me._btnRimuoviTutteCategoriePreconto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategoriePreconto.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategoriePreconto.Name = "_btnRimuoviTutteCategoriePreconto"
        Me._btnRimuoviTutteCategoriePreconto.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategoriePreconto.TabIndex = 86
        Me._btnRimuoviTutteCategoriePreconto.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategoriePreconto.UseVisualStyleBackColor = False
        Me._btnRimuoviTutteCategoriePreconto.Visible = False
        '
        '_btnAggiungiATutteCategorieLibereInfoSec
        '
        Me._btnAggiungiATutteCategorieLibereInfoSec.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLibereInfoSec.Enabled = False
        Me._btnAggiungiATutteCategorieLibereInfoSec.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLibereInfoSec.Name = "_btnAggiungiATutteCategorieLibereInfoSec"
        Me._btnAggiungiATutteCategorieLibereInfoSec.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLibereInfoSec.TabIndex = 85
        Me._btnAggiungiATutteCategorieLibereInfoSec.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLibereInfoSec.UseVisualStyleBackColor = False
        Me._btnAggiungiATutteCategorieLibereInfoSec.Visible = False
        '
        '_rdbInfoSecondarie
        '
        Me._rdbInfoSecondarie.AutoSize = True
        Me._rdbInfoSecondarie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbInfoSecondarie.ForeColor = System.Drawing.Color.Black
        Me._rdbInfoSecondarie.Location = New System.Drawing.Point(227, 24)
        Me._rdbInfoSecondarie.Name = "_rdbInfoSecondarie"
        Me._rdbInfoSecondarie.Size = New System.Drawing.Size(100, 17)
        Me._rdbInfoSecondarie.TabIndex = 85
        Me._rdbInfoSecondarie.Text = "Info Secondarie"
        Me._rdbInfoSecondarie.UseVisualStyleBackColor = False
        '
        '_btnAggiungiATutteCategorieLibereProspetto
        '
        Me._btnAggiungiATutteCategorieLibereProspetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLibereProspetto.Enabled = False
        Me._btnAggiungiATutteCategorieLibereProspetto.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLibereProspetto.Name = "_btnAggiungiATutteCategorieLibereProspetto"
        Me._btnAggiungiATutteCategorieLibereProspetto.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLibereProspetto.TabIndex = 82
        Me._btnAggiungiATutteCategorieLibereProspetto.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLibereProspetto.UseVisualStyleBackColor = False
        Me._btnAggiungiATutteCategorieLibereProspetto.Visible = False
        '
        '_lsvCategorieInfoSec
        '
        Me._lsvCategorieInfoSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lsvCategorieInfoSec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me._lsvCategorieInfoSec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvCategorieInfoSec.FullRowSelect = True
        Me._lsvCategorieInfoSec.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvCategorieInfoSec.Location = New System.Drawing.Point(12, 70)
        Me._lsvCategorieInfoSec.MultiSelect = False
        Me._lsvCategorieInfoSec.Name = "_lsvCategorieInfoSec"
        Me._lsvCategorieInfoSec.Size = New System.Drawing.Size(470, 230)
        Me._lsvCategorieInfoSec.TabIndex = 84
        Me._lsvCategorieInfoSec.UseCompatibleStateImageBehavior = False
        Me._lsvCategorieInfoSec.View = System.Windows.Forms.View.Details
        Me._lsvCategorieInfoSec.Visible = False
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Codice"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Categoria"
        Me.ColumnHeader13.Width = 170
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Dispositivo di stampa"
        Me.ColumnHeader14.Width = 200
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Porta"
        '
        '_rdbProspetti
        '
        Me._rdbProspetti.AutoSize = True
        Me._rdbProspetti.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbProspetti.ForeColor = System.Drawing.Color.Black
        Me._rdbProspetti.Location = New System.Drawing.Point(155, 24)
        Me._rdbProspetti.Name = "_rdbProspetti"
        Me._rdbProspetti.Size = New System.Drawing.Size(66, 17)
        Me._rdbProspetti.TabIndex = 84
        Me._rdbProspetti.Text = "Prospetti"
        Me._rdbProspetti.UseVisualStyleBackColor = False
        '
        '_btnAggiungiATutteCategorieLiberePreconto
        '
        Me._btnAggiungiATutteCategorieLiberePreconto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLiberePreconto.Enabled = False
        Me._btnAggiungiATutteCategorieLiberePreconto.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLiberePreconto.Name = "_btnAggiungiATutteCategorieLiberePreconto"
        Me._btnAggiungiATutteCategorieLiberePreconto.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLiberePreconto.TabIndex = 85
        Me._btnAggiungiATutteCategorieLiberePreconto.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLiberePreconto.UseVisualStyleBackColor = False
        Me._btnAggiungiATutteCategorieLiberePreconto.Visible = False
        '
        '_lsvCategorieProspetti
        '
        Me._lsvCategorieProspetti.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lsvCategorieProspetti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me._lsvCategorieProspetti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvCategorieProspetti.FullRowSelect = True
        Me._lsvCategorieProspetti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvCategorieProspetti.Location = New System.Drawing.Point(12, 70)
        Me._lsvCategorieProspetti.MultiSelect = False
        Me._lsvCategorieProspetti.Name = "_lsvCategorieProspetti"
        Me._lsvCategorieProspetti.Size = New System.Drawing.Size(470, 230)
        Me._lsvCategorieProspetti.TabIndex = 80
        Me._lsvCategorieProspetti.UseCompatibleStateImageBehavior = False
        Me._lsvCategorieProspetti.View = System.Windows.Forms.View.Details
        Me._lsvCategorieProspetti.Visible = False
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Codice"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Categoria"
        Me.ColumnHeader9.Width = 170
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Dispositivo di stampa"
        Me.ColumnHeader10.Width = 200
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Porta"
        '
        '_rdbPreconti
        '
        Me._rdbPreconti.AutoSize = True
        Me._rdbPreconti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbPreconti.ForeColor = System.Drawing.Color.Black
        Me._rdbPreconti.Location = New System.Drawing.Point(85, 24)
        Me._rdbPreconti.Name = "_rdbPreconti"
        Me._rdbPreconti.Size = New System.Drawing.Size(64, 17)
        Me._rdbPreconti.TabIndex = 83
        Me._rdbPreconti.Text = "Preconti"
        Me._rdbPreconti.UseVisualStyleBackColor = False
        '
        '_rdbScontrini
        '
        Me._rdbScontrini.AutoSize = True
        Me._rdbScontrini.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbScontrini.Checked = True
        Me._rdbScontrini.ForeColor = System.Drawing.Color.Black
        Me._rdbScontrini.Location = New System.Drawing.Point(13, 24)
        Me._rdbScontrini.Name = "_rdbScontrini"
        Me._rdbScontrini.Size = New System.Drawing.Size(66, 17)
        Me._rdbScontrini.TabIndex = 82
        Me._rdbScontrini.TabStop = True
        Me._rdbScontrini.Text = "Scontrini"
        Me._rdbScontrini.UseVisualStyleBackColor = False
        '
        '_lsvCategoriePreconti
        '
        Me._lsvCategoriePreconti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lsvCategoriePreconti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19})
        Me._lsvCategoriePreconti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvCategoriePreconti.FullRowSelect = True
        Me._lsvCategoriePreconti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvCategoriePreconti.Location = New System.Drawing.Point(12, 70)
        Me._lsvCategoriePreconti.MultiSelect = False
        Me._lsvCategoriePreconti.Name = "_lsvCategoriePreconti"
        Me._lsvCategoriePreconti.Size = New System.Drawing.Size(470, 230)
        Me._lsvCategoriePreconti.TabIndex = 84
        Me._lsvCategoriePreconti.UseCompatibleStateImageBehavior = False
        Me._lsvCategoriePreconti.View = System.Windows.Forms.View.Details
        Me._lsvCategoriePreconti.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Codice"
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Categoria"
        Me.ColumnHeader17.Width = 170
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Dispositivo di stampa"
        Me.ColumnHeader18.Width = 200
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Porta"
        '
        '_btnRimuoviTutteCategorie
        '
        Me._btnRimuoviTutteCategorie.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviTutteCategorie.Location = New System.Drawing.Point(516, 218)
        Me._btnRimuoviTutteCategorie.Name = "_btnRimuoviTutteCategorie"
        Me._btnRimuoviTutteCategorie.Size = New System.Drawing.Size(81, 50)
        Me._btnRimuoviTutteCategorie.TabIndex = 81
        Me._btnRimuoviTutteCategorie.Text = "Rimuovi tutte"
        Me._btnRimuoviTutteCategorie.UseVisualStyleBackColor = False
        '
        '_btnAggiungiATutteCategorieLibere
        '
        Me._btnAggiungiATutteCategorieLibere.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungiATutteCategorieLibere.Enabled = False
        Me._btnAggiungiATutteCategorieLibere.Location = New System.Drawing.Point(516, 111)
        Me._btnAggiungiATutteCategorieLibere.Name = "_btnAggiungiATutteCategorieLibere"
        Me._btnAggiungiATutteCategorieLibere.Size = New System.Drawing.Size(81, 50)
        Me._btnAggiungiATutteCategorieLibere.TabIndex = 80
        Me._btnAggiungiATutteCategorieLibere.Text = "Tutte le categorie libere"
        Me._btnAggiungiATutteCategorieLibere.UseVisualStyleBackColor = False
        '
        '_lsvCategorieRegistratori
        '
        Me._lsvCategorieRegistratori.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lsvCategorieRegistratori.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me._lsvCategorieRegistratori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvCategorieRegistratori.FullRowSelect = True
        Me._lsvCategorieRegistratori.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvCategorieRegistratori.Location = New System.Drawing.Point(12, 70)
        Me._lsvCategorieRegistratori.MultiSelect = False
        Me._lsvCategorieRegistratori.Name = "_lsvCategorieRegistratori"
        Me._lsvCategorieRegistratori.Size = New System.Drawing.Size(470, 230)
        Me._lsvCategorieRegistratori.TabIndex = 79
        Me._lsvCategorieRegistratori.UseCompatibleStateImageBehavior = False
        Me._lsvCategorieRegistratori.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Codice"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Categoria"
        Me.ColumnHeader4.Width = 170
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Dispositivo di stampa"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Porta"
        '
        '_lblGiallo
        '
        Me._lblGiallo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblGiallo.ForeColor = System.Drawing.Color.Black
        Me._lblGiallo.Location = New System.Drawing.Point(12, 15)
        Me._lblGiallo.Name = "_lblGiallo"
        Me._lblGiallo.Size = New System.Drawing.Size(67, 285)
        Me._lblGiallo.TabIndex = 87
        '
        '_lblRosso
        '
        Me._lblRosso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblRosso.ForeColor = System.Drawing.Color.Black
        Me._lblRosso.Location = New System.Drawing.Point(85, 15)
        Me._lblRosso.Name = "_lblRosso"
        Me._lblRosso.Size = New System.Drawing.Size(64, 285)
        Me._lblRosso.TabIndex = 88
        Me._lblRosso.Visible = False
        '
        '_lblVerde
        '
        Me._lblVerde.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblVerde.ForeColor = System.Drawing.Color.Black
        Me._lblVerde.Location = New System.Drawing.Point(155, 15)
        Me._lblVerde.Name = "_lblVerde"
        Me._lblVerde.Size = New System.Drawing.Size(67, 285)
        Me._lblVerde.TabIndex = 89
        Me._lblVerde.Visible = False
        '
        '_lblCeleste
        '
        Me._lblCeleste.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblCeleste.ForeColor = System.Drawing.Color.Black
        Me._lblCeleste.Location = New System.Drawing.Point(227, 15)
        Me._lblCeleste.Name = "_lblCeleste"
        Me._lblCeleste.Size = New System.Drawing.Size(101, 285)
        Me._lblCeleste.TabIndex = 90
        Me._lblCeleste.Visible = False
        '
        '_lblViola
        '
        Me._lblViola.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblViola.ForeColor = System.Drawing.Color.Black
        Me._lblViola.Location = New System.Drawing.Point(333, 15)
        Me._lblViola.Name = "_lblViola"
        Me._lblViola.Size = New System.Drawing.Size(71, 285)
        Me._lblViola.TabIndex = 92
        Me._lblViola.Visible = False
        '
        '_tbpSuddivisioneComande
        '
        Me._tbpSuddivisioneComande.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpSuddivisioneComande.Controls.Add(Me._btnResetSuddivisione)
        Me._tbpSuddivisioneComande.Controls.Add(Me._lsvSuddivisioneComande)
        Me._tbpSuddivisioneComande.Location = New System.Drawing.Point(4, 22)
        Me._tbpSuddivisioneComande.Name = "_tbpSuddivisioneComande"
        Me._tbpSuddivisioneComande.Size = New System.Drawing.Size(631, 318)
        Me._tbpSuddivisioneComande.TabIndex = 5
        Me._tbpSuddivisioneComande.Text = "Suddivisione Comande"
        '
        '_btnResetSuddivisione
        '
        Me._btnResetSuddivisione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnResetSuddivisione.Location = New System.Drawing.Point(516, 218)
        Me._btnResetSuddivisione.Name = "_btnResetSuddivisione"
        Me._btnResetSuddivisione.Size = New System.Drawing.Size(81, 50)
        Me._btnResetSuddivisione.TabIndex = 95
        Me._btnResetSuddivisione.Text = "Azzera"
        Me._btnResetSuddivisione.UseVisualStyleBackColor = False
        '
        '_lsvSuddivisioneComande
        '
        Me._lsvSuddivisioneComande.BackColor = System.Drawing.SystemColors.Window
        Me._lsvSuddivisioneComande.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28})
        Me._lsvSuddivisioneComande.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvSuddivisioneComande.FullRowSelect = True
        Me._lsvSuddivisioneComande.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvSuddivisioneComande.Location = New System.Drawing.Point(12, 16)
        Me._lsvSuddivisioneComande.MultiSelect = False
        Me._lsvSuddivisioneComande.Name = "_lsvSuddivisioneComande"
        Me._lsvSuddivisioneComande.Size = New System.Drawing.Size(470, 284)
        Me._lsvSuddivisioneComande.TabIndex = 94
        Me._lsvSuddivisioneComande.UseCompatibleStateImageBehavior = False
        Me._lsvSuddivisioneComande.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Codice"
        Me.ColumnHeader26.Width = 0
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Categoria"
        Me.ColumnHeader27.Width = 280
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Gruppo Comanda"
        Me.ColumnHeader28.Width = 150
        '
        '_tbpImpostazioni
        '
        Me._tbpImpostazioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpImpostazioni.Controls.Add(Me._txtCodaProspetto)
        Me._tbpImpostazioni.Controls.Add(Me._lblCodaProspetto)
        Me._tbpImpostazioni.Controls.Add(Me._btnSalvaImpostazioniProspetto)
        Me._tbpImpostazioni.Controls.Add(Me._lblIntestazioneProspetto)
        Me._tbpImpostazioni.Controls.Add(Me._txtIntestazioneProspetto)
        Me._tbpImpostazioni.Location = New System.Drawing.Point(4, 22)
        Me._tbpImpostazioni.Name = "_tbpImpostazioni"
        Me._tbpImpostazioni.Size = New System.Drawing.Size(631, 318)
        Me._tbpImpostazioni.TabIndex = 4
        Me._tbpImpostazioni.Text = "Impostazioni Prospetti"
        '
        '_txtCodaProspetto
        '
        Me._txtCodaProspetto.Location = New System.Drawing.Point(269, 44)
        Me._txtCodaProspetto.Multiline = True
        Me._txtCodaProspetto.Name = "_txtCodaProspetto"
        Me._txtCodaProspetto.Size = New System.Drawing.Size(235, 200)
        Me._txtCodaProspetto.TabIndex = 88
        '
        '_lblCodaProspetto
        '
        Me._lblCodaProspetto.AutoSize = True
        Me._lblCodaProspetto.ForeColor = System.Drawing.Color.White
        Me._lblCodaProspetto.Location = New System.Drawing.Point(266, 18)
        Me._lblCodaProspetto.Name = "_lblCodaProspetto"
        Me._lblCodaProspetto.Size = New System.Drawing.Size(79, 13)
        Me._lblCodaProspetto.TabIndex = 87
        Me._lblCodaProspetto.Text = "Coda prospetto"
        '
        '_btnSalvaImpostazioniProspetto
        '
        Me._btnSalvaImpostazioniProspetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnSalvaImpostazioniProspetto.ForeColor = System.Drawing.Color.White
        Me._btnSalvaImpostazioniProspetto.Location = New System.Drawing.Point(516, 55)
        Me._btnSalvaImpostazioniProspetto.Name = "_btnSalvaImpostazioniProspetto"
        Me._btnSalvaImpostazioniProspetto.Size = New System.Drawing.Size(81, 50)
        Me._btnSalvaImpostazioniProspetto.TabIndex = 86
        Me._btnSalvaImpostazioniProspetto.Text = "Salva impostazioni prospetto"
        Me._btnSalvaImpostazioniProspetto.UseVisualStyleBackColor = False
        '
        '_lblIntestazioneProspetto
        '
        Me._lblIntestazioneProspetto.AutoSize = True
        Me._lblIntestazioneProspetto.ForeColor = System.Drawing.Color.White
        Me._lblIntestazioneProspetto.Location = New System.Drawing.Point(25, 18)
        Me._lblIntestazioneProspetto.Name = "_lblIntestazioneProspetto"
        Me._lblIntestazioneProspetto.Size = New System.Drawing.Size(111, 13)
        Me._lblIntestazioneProspetto.TabIndex = 32
        Me._lblIntestazioneProspetto.Text = "Intestazione prospetto"
        '
        '_txtIntestazioneProspetto
        '
        Me._txtIntestazioneProspetto.Location = New System.Drawing.Point(28, 44)
        Me._txtIntestazioneProspetto.Multiline = True
        Me._txtIntestazioneProspetto.Name = "_txtIntestazioneProspetto"
        Me._txtIntestazioneProspetto.Size = New System.Drawing.Size(235, 200)
        Me._txtIntestazioneProspetto.TabIndex = 0
        '
        '_chkVisualizzaArticoliDisplay
        '
        Me._chkVisualizzaArticoliDisplay.ForeColor = System.Drawing.Color.White
        Me._chkVisualizzaArticoliDisplay.Location = New System.Drawing.Point(526, 45)
        Me._chkVisualizzaArticoliDisplay.Name = "_chkVisualizzaArticoliDisplay"
        Me._chkVisualizzaArticoliDisplay.Size = New System.Drawing.Size(130, 56)
        Me._chkVisualizzaArticoliDisplay.TabIndex = 12
        Me._chkVisualizzaArticoliDisplay.Text = "Aggiorna il display al passaggio dell'articolo"
        Me._chkVisualizzaArticoliDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkVisualizzaArticoliDisplay.UseVisualStyleBackColor = True
        '
        '_btnDefault
        '
        Me._btnDefault.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnDefault.Enabled = False
        Me._btnDefault.Location = New System.Drawing.Point(439, 51)
        Me._btnDefault.Name = "_btnDefault"
        Me._btnDefault.Size = New System.Drawing.Size(81, 50)
        Me._btnDefault.TabIndex = 11
        Me._btnDefault.Text = "Registratore di Default"
        Me._btnDefault.UseVisualStyleBackColor = False
        '
        '_txtCodicePostazione
        '
        Me._txtCodicePostazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtCodicePostazione.Enabled = False
        Me._txtCodicePostazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodicePostazione.Location = New System.Drawing.Point(439, 14)
        Me._txtCodicePostazione.Name = "_txtCodicePostazione"
        Me._txtCodicePostazione.ReadOnly = True
        Me._txtCodicePostazione.Size = New System.Drawing.Size(81, 20)
        Me._txtCodicePostazione.TabIndex = 10
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(578, 512)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 15
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_chkUsaPerRapporti
        '
        Me._chkUsaPerRapporti.ForeColor = System.Drawing.Color.White
        Me._chkUsaPerRapporti.Location = New System.Drawing.Point(526, 14)
        Me._chkUsaPerRapporti.Name = "_chkUsaPerRapporti"
        Me._chkUsaPerRapporti.Size = New System.Drawing.Size(125, 31)
        Me._chkUsaPerRapporti.TabIndex = 16
        Me._chkUsaPerRapporti.Text = "Usa per rapporti"
        Me._chkUsaPerRapporti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkUsaPerRapporti.UseVisualStyleBackColor = True
        Me._chkUsaPerRapporti.Visible = False
        '
        '_lblPhotoEuro
        '
        Me._lblPhotoEuro.BackColor = System.Drawing.Color.Silver
        Me._lblPhotoEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPhotoEuro.ForeColor = System.Drawing.Color.Black
        Me._lblPhotoEuro.Location = New System.Drawing.Point(17, 516)
        Me._lblPhotoEuro.Name = "_lblPhotoEuro"
        Me._lblPhotoEuro.Size = New System.Drawing.Size(157, 23)
        Me._lblPhotoEuro.TabIndex = 17
        Me._lblPhotoEuro.Text = "PhotoEuro 3/4"
        Me._lblPhotoEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblPhotoEuro.Visible = False
        '
        '_lblPhotoEuroBack
        '
        Me._lblPhotoEuroBack.BackColor = System.Drawing.Color.MidnightBlue
        Me._lblPhotoEuroBack.ForeColor = System.Drawing.Color.Black
        Me._lblPhotoEuroBack.Location = New System.Drawing.Point(12, 512)
        Me._lblPhotoEuroBack.Name = "_lblPhotoEuroBack"
        Me._lblPhotoEuroBack.Size = New System.Drawing.Size(273, 32)
        Me._lblPhotoEuroBack.TabIndex = 18
        Me._lblPhotoEuroBack.Visible = False
        '
        '_cmbPortaPhotoEuro
        '
        Me._cmbPortaPhotoEuro.BackColor = System.Drawing.Color.DarkSeaGreen
        Me._cmbPortaPhotoEuro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPortaPhotoEuro.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbPortaPhotoEuro.Location = New System.Drawing.Point(180, 517)
        Me._cmbPortaPhotoEuro.Name = "_cmbPortaPhotoEuro"
        Me._cmbPortaPhotoEuro.Size = New System.Drawing.Size(100, 21)
        Me._cmbPortaPhotoEuro.TabIndex = 19
        Me._cmbPortaPhotoEuro.Visible = False
        '
        '_cmbPortaAzzurra
        '
        Me._cmbPortaAzzurra.BackColor = System.Drawing.Color.DarkSeaGreen
        Me._cmbPortaAzzurra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPortaAzzurra.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbPortaAzzurra.Location = New System.Drawing.Point(459, 517)
        Me._cmbPortaAzzurra.Name = "_cmbPortaAzzurra"
        Me._cmbPortaAzzurra.Size = New System.Drawing.Size(100, 21)
        Me._cmbPortaAzzurra.TabIndex = 22
        '
        '_lblAzzurraBack
        '
        Me._lblAzzurraBack.BackColor = System.Drawing.Color.Blue
        Me._lblAzzurraBack.ForeColor = System.Drawing.Color.Black
        Me._lblAzzurraBack.Location = New System.Drawing.Point(291, 512)
        Me._lblAzzurraBack.Name = "_lblAzzurraBack"
        Me._lblAzzurraBack.Size = New System.Drawing.Size(273, 32)
        Me._lblAzzurraBack.TabIndex = 21
        '
        '_pcbAzzurra
        '
        Me._pcbAzzurra.BackgroundImage = CType(resources.GetObject("_pcbAzzurra.BackgroundImage"), System.Drawing.Image)
        Me._pcbAzzurra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbAzzurra.Location = New System.Drawing.Point(296, 516)
        Me._pcbAzzurra.Name = "_pcbAzzurra"
        Me._pcbAzzurra.Size = New System.Drawing.Size(157, 23)
        Me._pcbAzzurra.TabIndex = 24
        Me._pcbAzzurra.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn1.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "PRODOTTO"
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn2.HeaderText = "Categoria"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "PREZZO"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn3.HeaderText = "Dispositivo di stampa"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 130
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "SCONTO"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn4.HeaderText = "Porta"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        '_lsvRegCassa
        '
        Me._lsvRegCassa.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lsvRegCassa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvRegCassa.FullRowSelect = True
        Me._lsvRegCassa.HideSelection = False
        Me._lsvRegCassa.Location = New System.Drawing.Point(12, 14)
        Me._lsvRegCassa.MultiSelect = False
        Me._lsvRegCassa.Name = "_lsvRegCassa"
        Me._lsvRegCassa.Size = New System.Drawing.Size(421, 132)
        Me._lsvRegCassa.TabIndex = 8
        Me._lsvRegCassa.UseCompatibleStateImageBehavior = False
        Me._lsvRegCassa.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Porta"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Dispositivo di stampa"
        Me.ColumnHeader2.Width = 260
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Default"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 70
        '
        'A080_DispositiviStampa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(668, 553)
        Me.Controls.Add(Me._txtCodicePostazione)
        Me.Controls.Add(Me._pcbAzzurra)
        Me.Controls.Add(Me._cmbPortaAzzurra)
        Me.Controls.Add(Me._lblAzzurraBack)
        Me.Controls.Add(Me._cmbPortaPhotoEuro)
        Me.Controls.Add(Me._lblPhotoEuro)
        Me.Controls.Add(Me._lblPhotoEuroBack)
        Me.Controls.Add(Me._chkUsaPerRapporti)
        Me.Controls.Add(Me._chkVisualizzaSubtotaleDisplay)
        Me.Controls.Add(Me._tbcGenerale)
        Me.Controls.Add(Me._lsvRegCassa)
        Me.Controls.Add(Me._chkVisualizzaArticoliDisplay)
        Me.Controls.Add(Me._btnDefault)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tbcGenerale.ResumeLayout(False)
        Me._tbpDispositivi.ResumeLayout(False)
        Me._tbpDispositivi.PerformLayout()
        Me._grbComunicazioneSeriale.ResumeLayout(False)
        Me._grbComunicazioneSeriale.PerformLayout()
        Me._grbNumReg.ResumeLayout(False)
        Me._grbNumReg.PerformLayout()
        Me._tbpAssociazioneCategorie.ResumeLayout(False)
        Me._tbpAssociazioneCategorie.PerformLayout()
        CType(Me._dgvCategorieComande, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbpSuddivisioneComande.ResumeLayout(False)
        Me._tbpImpostazioni.ResumeLayout(False)
        Me._tbpImpostazioni.PerformLayout()
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
