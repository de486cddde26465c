Partial Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bn_esci = New System.Windows.Forms.Button
        Me._bn_RipristinaOrdineEliminato = New System.Windows.Forms.Button
        Me._dgv_listaNumeri = New System.Windows.Forms.DataGridView
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me._chkTipoOrdinamento = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me._cmb_OrdinamentoGriglia = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me._cmb_GenerazionePrezzi = New System.Windows.Forms.ComboBox
        Me._chkSelezionaConfByEanSingolo = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me._chk_DisabilitaRicInsProdottiNEW = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me._txt_cartella = New System.Windows.Forms.TextBox
        Me._cmb_rigaMultiplaGestioneQTA = New System.Windows.Forms.ComboBox
        Me._dtp_da = New System.Windows.Forms.DateTimePicker
        Me._dtp_a = New System.Windows.Forms.DateTimePicker
        Me._bn_Archivia = New System.Windows.Forms.Button
        Me._chk_AbilitaMultifornitori = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me._txt_percSuPrzVen = New Retail.textBoxCustomPlus(Me.components)
        Me._lbl_perc = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._txtPLUS_decimaliQta = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_decimaliPrz = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_statVenditaProdotti = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_AumentoPercentuale = New Retail.textBoxCustomPlus(Me.components)
        Me._cmb_tastoFocus = New System.Windows.Forms.ComboBox
        Me._chk_codiciTabacchiSoloNumerici = New System.Windows.Forms.CheckBox
        Me._cmb_RigaMultipla = New System.Windows.Forms.ComboBox
        Me._chk_AbilitagestioneFocus = New System.Windows.Forms.CheckBox
        Me._chk_tipoStatVendite = New System.Windows.Forms.CheckBox
        Me._cmbFornitoriForImpo = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me._bn_varieSoloIlfornitore = New System.Windows.Forms.Button
        Me._bn_varieTuttiIfornitori = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._bn_DISArchivia = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me._lblPeso = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me._bn_allineaConPrezziAnagrafica = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me._bn_Ricezione = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me._chkRIGOVENDITA = New System.Windows.Forms.CheckBox
        Me._txtPLUS_posRIGOVENDITA = New Retail.textBoxCustomPlus(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me._chk_Multifornitori = New System.Windows.Forms.CheckBox
        Me._chk_prezzoAcqNetto = New System.Windows.Forms.CheckBox
        Me._chk_scontoPerc = New System.Windows.Forms.CheckBox
        Me._chk_scontoValore = New System.Windows.Forms.CheckBox
        Me._chk_btnAna = New System.Windows.Forms.CheckBox
        Me._cmbFornitori = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._chk_vendite = New System.Windows.Forms.CheckBox
        Me._bnAssociaAllFornitori = New System.Windows.Forms.Button
        Me._bnAssociaAlFornitore = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._chk_denominazione = New System.Windows.Forms.CheckBox
        Me._chkQTA = New System.Windows.Forms.CheckBox
        Me._chk_UDM = New System.Windows.Forms.CheckBox
        Me._chk_PRZACQ = New System.Windows.Forms.CheckBox
        Me._chkRIGO = New System.Windows.Forms.CheckBox
        Me._chkGiacenza = New System.Windows.Forms.CheckBox
        Me._chk_cliente = New System.Windows.Forms.CheckBox
        Me._chk_PrzVen = New System.Windows.Forms.CheckBox
        Me._chk_Automatico = New System.Windows.Forms.CheckBox
        Me._chk_KG = New System.Windows.Forms.CheckBox
        Me._chkCONF = New System.Windows.Forms.CheckBox
        Me._chk_CodArtforn = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._txtPLUS_MultiFornitori = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_prezzoAcqNetto = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_scontoPerc = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_scontoValore = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posbtnAna = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posVENDITE = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posCONF = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_PosKG = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posAutomatico = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posPRZVEN = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posCliente = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posGIACENZA = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posRIGO = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posPRZACQ = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posUDM = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posQTA = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posdenominazione = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_posCodArtForn = New Retail.textBoxCustomPlus(Me.components)
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me._cmb_CategoriaTabacchi = New System.Windows.Forms.ComboBox
        Me._cmbArticoloTabacchi = New System.Windows.Forms.ComboBox
        Me._txt_linkLogista = New System.Windows.Forms.TextBox
        Me._cmb_invioProdottiTabacchi = New System.Windows.Forms.ComboBox
        Me._cmb_FornitoreTabacchi = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me._bn_salvaSitoLogista = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me._dgvListaPostazioni = New System.Windows.Forms.DataGridView
        Me._dgv_ListaCategorie = New System.Windows.Forms.DataGridView
        Me._bn_AddImpoGenerazioneForOnlyOne = New System.Windows.Forms.Button
        Me._bn_AddImpoGenerazioneForAll = New System.Windows.Forms.Button
        Me._cmbFornitoreXgenerazione = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me._bn_elimina = New System.Windows.Forms.Button
        Me._dgv_export = New System.Windows.Forms.DataGridView
        Me._dgv_import = New System.Windows.Forms.DataGridView
        Me._cmb_ImportExport = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me._chk_BELNEZAImportExport = New System.Windows.Forms.CheckBox
        Me._lblBELNEZAImportExport = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me._cmbEventoImportExport = New System.Windows.Forms.ComboBox
        Me._cmb_EstenzioneImportExport = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me._bn_InsertImportExport = New System.Windows.Forms.Button
        Me._cmb_fornitoreForImportExport = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me._txtPLUS_percorsoImportExport = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_nomeFileImportExport = New Retail.textBoxCustomPlus(Me.components)
        CType(Me._dgv_listaNumeri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me._dgvListaPostazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaCategorie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me._dgv_export, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_import, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(384, 620)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(113, 26)
        Me._bn_esci.TabIndex = 234
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_bn_RipristinaOrdineEliminato
        '
        Me._bn_RipristinaOrdineEliminato.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_RipristinaOrdineEliminato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_RipristinaOrdineEliminato.ForeColor = System.Drawing.Color.White
        Me._bn_RipristinaOrdineEliminato.Location = New System.Drawing.Point(52, 366)
        Me._bn_RipristinaOrdineEliminato.Name = "_bn_RipristinaOrdineEliminato"
        Me._bn_RipristinaOrdineEliminato.Size = New System.Drawing.Size(379, 45)
        Me._bn_RipristinaOrdineEliminato.TabIndex = 235
        Me._bn_RipristinaOrdineEliminato.Text = "Ripristina Ordine Eliminato"
        Me._bn_RipristinaOrdineEliminato.UseVisualStyleBackColor = False
        '
        '_dgv_listaNumeri
        '
        Me._dgv_listaNumeri.AllowUserToAddRows = False
        Me._dgv_listaNumeri.AllowUserToDeleteRows = False
        Me._dgv_listaNumeri.AllowUserToResizeColumns = False
        Me._dgv_listaNumeri.AllowUserToResizeRows = False
        Me._dgv_listaNumeri.BackgroundColor = System.Drawing.Color.White
        Me._dgv_listaNumeri.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_listaNumeri.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_listaNumeri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_listaNumeri.GridColor = System.Drawing.Color.Black
        Me._dgv_listaNumeri.Location = New System.Drawing.Point(54, 31)
        Me._dgv_listaNumeri.Margin = New System.Windows.Forms.Padding(2)
        Me._dgv_listaNumeri.MultiSelect = False
        Me._dgv_listaNumeri.Name = "_dgv_listaNumeri"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_listaNumeri.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_listaNumeri.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_listaNumeri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_listaNumeri.Size = New System.Drawing.Size(377, 330)
        Me._dgv_listaNumeri.TabIndex = 260
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        Me.TimerInvisibleColumnsOnStart.Interval = 5
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 597)
        Me.TabControl1.TabIndex = 260
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me._chkTipoOrdinamento)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me._cmb_OrdinamentoGriglia)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me._cmb_GenerazionePrezzi)
        Me.TabPage3.Controls.Add(Me._chkSelezionaConfByEanSingolo)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me._chk_DisabilitaRicInsProdottiNEW)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me._txt_cartella)
        Me.TabPage3.Controls.Add(Me._cmb_rigaMultiplaGestioneQTA)
        Me.TabPage3.Controls.Add(Me._dtp_da)
        Me.TabPage3.Controls.Add(Me._dtp_a)
        Me.TabPage3.Controls.Add(Me._bn_Archivia)
        Me.TabPage3.Controls.Add(Me._chk_AbilitaMultifornitori)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me._txt_percSuPrzVen)
        Me.TabPage3.Controls.Add(Me._lbl_perc)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me._txtPLUS_decimaliQta)
        Me.TabPage3.Controls.Add(Me._txtPLUS_decimaliPrz)
        Me.TabPage3.Controls.Add(Me._txtPLUS_statVenditaProdotti)
        Me.TabPage3.Controls.Add(Me._txtPLUS_AumentoPercentuale)
        Me.TabPage3.Controls.Add(Me._cmb_tastoFocus)
        Me.TabPage3.Controls.Add(Me._chk_codiciTabacchiSoloNumerici)
        Me.TabPage3.Controls.Add(Me._cmb_RigaMultipla)
        Me.TabPage3.Controls.Add(Me._chk_AbilitagestioneFocus)
        Me.TabPage3.Controls.Add(Me._chk_tipoStatVendite)
        Me.TabPage3.Controls.Add(Me._cmbFornitoriForImpo)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me._bn_varieSoloIlfornitore)
        Me.TabPage3.Controls.Add(Me._bn_varieTuttiIfornitori)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me._bn_DISArchivia)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me._lblPeso)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(480, 572)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Funzioni"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        '_chkTipoOrdinamento
        '
        Me._chkTipoOrdinamento.AutoSize = True
        Me._chkTipoOrdinamento.Location = New System.Drawing.Point(446, 186)
        Me._chkTipoOrdinamento.Name = "_chkTipoOrdinamento"
        Me._chkTipoOrdinamento.Size = New System.Drawing.Size(15, 14)
        Me._chkTipoOrdinamento.TabIndex = 389
        Me._chkTipoOrdinamento.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(389, 185)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(60, 18)
        Me.Label38.TabIndex = 390
        Me.Label38.Text = "Crescente"
        '
        '_cmb_OrdinamentoGriglia
        '
        Me._cmb_OrdinamentoGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_OrdinamentoGriglia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_OrdinamentoGriglia.FormattingEnabled = True
        Me._cmb_OrdinamentoGriglia.Items.AddRange(New Object() {"Denominazione Prodotto", "Prezzo Vendita Prodotto", "Prezzo Acquisto Prodotto", "Quantità Prodotto", "Totale Rigo Acquisto", "Totale Rigo Vendita"})
        Me._cmb_OrdinamentoGriglia.Location = New System.Drawing.Point(168, 182)
        Me._cmb_OrdinamentoGriglia.Name = "_cmb_OrdinamentoGriglia"
        Me._cmb_OrdinamentoGriglia.Size = New System.Drawing.Size(215, 21)
        Me._cmb_OrdinamentoGriglia.TabIndex = 388
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(11, 185)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(160, 18)
        Me.Label37.TabIndex = 387
        Me.Label37.Text = "Ordinamento Griglia Prodotti  :"
        '
        '_cmb_GenerazionePrezzi
        '
        Me._cmb_GenerazionePrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_GenerazionePrezzi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_GenerazionePrezzi.FormattingEnabled = True
        Me._cmb_GenerazionePrezzi.Items.AddRange(New Object() {"Non Calcolare In Automatico", "Da acquisto la vendita in base % immessa", "Da vendita l'acquisto in base all'agio", "Entrambi in base all'agio", "Da acquisto la vendita in base all'agio"})
        Me._cmb_GenerazionePrezzi.Location = New System.Drawing.Point(168, 209)
        Me._cmb_GenerazionePrezzi.Name = "_cmb_GenerazionePrezzi"
        Me._cmb_GenerazionePrezzi.Size = New System.Drawing.Size(215, 21)
        Me._cmb_GenerazionePrezzi.TabIndex = 377
        '
        '_chkSelezionaConfByEanSingolo
        '
        Me._chkSelezionaConfByEanSingolo.AutoSize = True
        Me._chkSelezionaConfByEanSingolo.Location = New System.Drawing.Point(446, 489)
        Me._chkSelezionaConfByEanSingolo.Name = "_chkSelezionaConfByEanSingolo"
        Me._chkSelezionaConfByEanSingolo.Size = New System.Drawing.Size(15, 14)
        Me._chkSelezionaConfByEanSingolo.TabIndex = 386
        Me._chkSelezionaConfByEanSingolo.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(11, 489)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(243, 14)
        Me.Label36.TabIndex = 385
        Me.Label36.Text = "Selezione Automatica Confezione di Default : "
        '
        '_chk_DisabilitaRicInsProdottiNEW
        '
        Me._chk_DisabilitaRicInsProdottiNEW.AutoSize = True
        Me._chk_DisabilitaRicInsProdottiNEW.Location = New System.Drawing.Point(446, 471)
        Me._chk_DisabilitaRicInsProdottiNEW.Name = "_chk_DisabilitaRicInsProdottiNEW"
        Me._chk_DisabilitaRicInsProdottiNEW.Size = New System.Drawing.Size(15, 14)
        Me._chk_DisabilitaRicInsProdottiNEW.TabIndex = 384
        Me._chk_DisabilitaRicInsProdottiNEW.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(12, 470)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(243, 14)
        Me.Label29.TabIndex = 383
        Me.Label29.Text = "Disabilita Richiesta Inserimento Prodotti Nuovi :"
        '
        '_txt_cartella
        '
        Me._txt_cartella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_cartella.Location = New System.Drawing.Point(168, 304)
        Me._txt_cartella.Name = "_txt_cartella"
        Me._txt_cartella.Size = New System.Drawing.Size(294, 20)
        Me._txt_cartella.TabIndex = 334
        '
        '_cmb_rigaMultiplaGestioneQTA
        '
        Me._cmb_rigaMultiplaGestioneQTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_rigaMultiplaGestioneQTA.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_rigaMultiplaGestioneQTA.FormattingEnabled = True
        Me._cmb_rigaMultiplaGestioneQTA.Items.AddRange(New Object() {"Aumenta Qta", "Chiedi se Aumentare", "Lascia Invariata"})
        Me._cmb_rigaMultiplaGestioneQTA.Location = New System.Drawing.Point(321, 128)
        Me._cmb_rigaMultiplaGestioneQTA.Name = "_cmb_rigaMultiplaGestioneQTA"
        Me._cmb_rigaMultiplaGestioneQTA.Size = New System.Drawing.Size(140, 21)
        Me._cmb_rigaMultiplaGestioneQTA.TabIndex = 382
        '
        '_dtp_da
        '
        Me._dtp_da.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_da.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_da.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_da.Location = New System.Drawing.Point(73, 11)
        Me._dtp_da.Name = "_dtp_da"
        Me._dtp_da.Size = New System.Drawing.Size(110, 20)
        Me._dtp_da.TabIndex = 323
        '
        '_dtp_a
        '
        Me._dtp_a.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_a.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_a.Location = New System.Drawing.Point(351, 10)
        Me._dtp_a.Name = "_dtp_a"
        Me._dtp_a.Size = New System.Drawing.Size(110, 20)
        Me._dtp_a.TabIndex = 326
        '
        '_bn_Archivia
        '
        Me._bn_Archivia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Archivia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_Archivia.ForeColor = System.Drawing.Color.White
        Me._bn_Archivia.Location = New System.Drawing.Point(10, 41)
        Me._bn_Archivia.Name = "_bn_Archivia"
        Me._bn_Archivia.Size = New System.Drawing.Size(173, 35)
        Me._bn_Archivia.TabIndex = 329
        Me._bn_Archivia.Text = "Archivia Ordini Evasi"
        Me._bn_Archivia.UseVisualStyleBackColor = False
        '
        '_chk_AbilitaMultifornitori
        '
        Me._chk_AbilitaMultifornitori.AutoSize = True
        Me._chk_AbilitaMultifornitori.Location = New System.Drawing.Point(446, 451)
        Me._chk_AbilitaMultifornitori.Name = "_chk_AbilitaMultifornitori"
        Me._chk_AbilitaMultifornitori.Size = New System.Drawing.Size(15, 14)
        Me._chk_AbilitaMultifornitori.TabIndex = 381
        Me._chk_AbilitaMultifornitori.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(11, 451)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(243, 14)
        Me.Label11.TabIndex = 380
        Me.Label11.Text = "Ricerca solo i Prodotti per i quali il fornitore è di Default o Secondario :"
        '
        '_txt_percSuPrzVen
        '
        Me._txt_percSuPrzVen.ForeColor = System.Drawing.Color.Black
        Me._txt_percSuPrzVen.Location = New System.Drawing.Point(418, 209)
        Me._txt_percSuPrzVen.Name = "_txt_percSuPrzVen"
        Me._txt_percSuPrzVen.Size = New System.Drawing.Size(43, 18)
        Me._txt_percSuPrzVen.TabIndex = 378
        Me._txt_percSuPrzVen.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_percSuPrzVen.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_percSuPrzVen.BELNEZA_consentiZeroIniziale = True
        Me._txt_percSuPrzVen.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_percSuPrzVen.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_percSuPrzVen.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_percSuPrzVen.BELNEZA_RossoSeNegativo = True
        Me._txt_percSuPrzVen.BELNEZA_Segno = True
        '
        '_lbl_perc
        '
        Me._lbl_perc.BackColor = System.Drawing.Color.Transparent
        Me._lbl_perc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_perc.ForeColor = System.Drawing.Color.Black
        Me._lbl_perc.Location = New System.Drawing.Point(389, 210)
        Me._lbl_perc.Name = "_lbl_perc"
        Me._lbl_perc.Size = New System.Drawing.Size(31, 18)
        Me._lbl_perc.TabIndex = 379
        Me._lbl_perc.Text = "% :"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(12, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 22)
        Me.Label8.TabIndex = 376
        Me.Label8.Text = "Prezzi  per Prodotti Nuovi :"
        '
        '_txtPLUS_decimaliQta
        '
        Me._txtPLUS_decimaliQta.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_decimaliQta.Location = New System.Drawing.Point(437, 280)
        Me._txtPLUS_decimaliQta.Name = "_txtPLUS_decimaliQta"
        Me._txtPLUS_decimaliQta.Size = New System.Drawing.Size(24, 18)
        Me._txtPLUS_decimaliQta.TabIndex = 375
        Me._txtPLUS_decimaliQta.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_decimaliQta.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_decimaliQta.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_decimaliQta.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_decimaliQta.BELNEZA_limiteImmissioneCaratteriTotali = 1
        Me._txtPLUS_decimaliQta.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_decimaliQta.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_decimaliQta.BELNEZA_Segno = False
        '
        '_txtPLUS_decimaliPrz
        '
        Me._txtPLUS_decimaliPrz.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_decimaliPrz.Location = New System.Drawing.Point(437, 256)
        Me._txtPLUS_decimaliPrz.Name = "_txtPLUS_decimaliPrz"
        Me._txtPLUS_decimaliPrz.Size = New System.Drawing.Size(24, 18)
        Me._txtPLUS_decimaliPrz.TabIndex = 374
        Me._txtPLUS_decimaliPrz.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_decimaliPrz.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_decimaliPrz.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_decimaliPrz.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_decimaliPrz.BELNEZA_limiteImmissioneCaratteriTotali = 1
        Me._txtPLUS_decimaliPrz.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_decimaliPrz.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_decimaliPrz.BELNEZA_Segno = False
        '
        '_txtPLUS_statVenditaProdotti
        '
        Me._txtPLUS_statVenditaProdotti.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_statVenditaProdotti.Location = New System.Drawing.Point(420, 330)
        Me._txtPLUS_statVenditaProdotti.Name = "_txtPLUS_statVenditaProdotti"
        Me._txtPLUS_statVenditaProdotti.Size = New System.Drawing.Size(42, 18)
        Me._txtPLUS_statVenditaProdotti.TabIndex = 373
        Me._txtPLUS_statVenditaProdotti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_statVenditaProdotti.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_statVenditaProdotti.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_statVenditaProdotti.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_statVenditaProdotti.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_statVenditaProdotti.BELNEZA_limiteImmissioneCaratteriTotali = 4
        Me._txtPLUS_statVenditaProdotti.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_statVenditaProdotti.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_statVenditaProdotti.BELNEZA_Segno = False
        '
        '_txtPLUS_AumentoPercentuale
        '
        Me._txtPLUS_AumentoPercentuale.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_AumentoPercentuale.Location = New System.Drawing.Point(419, 354)
        Me._txtPLUS_AumentoPercentuale.Name = "_txtPLUS_AumentoPercentuale"
        Me._txtPLUS_AumentoPercentuale.Size = New System.Drawing.Size(43, 18)
        Me._txtPLUS_AumentoPercentuale.TabIndex = 372
        Me._txtPLUS_AumentoPercentuale.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_AumentoPercentuale.BELNEZA_caratteriConsentiti = "D"c
        Me._txtPLUS_AumentoPercentuale.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_AumentoPercentuale.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_AumentoPercentuale.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPLUS_AumentoPercentuale.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtPLUS_AumentoPercentuale.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_AumentoPercentuale.BELNEZA_Segno = False
        '
        '_cmb_tastoFocus
        '
        Me._cmb_tastoFocus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_tastoFocus.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_tastoFocus.FormattingEnabled = True
        Me._cmb_tastoFocus.Location = New System.Drawing.Point(321, 154)
        Me._cmb_tastoFocus.Name = "_cmb_tastoFocus"
        Me._cmb_tastoFocus.Size = New System.Drawing.Size(141, 21)
        Me._cmb_tastoFocus.TabIndex = 356
        '
        '_chk_codiciTabacchiSoloNumerici
        '
        Me._chk_codiciTabacchiSoloNumerici.AutoSize = True
        Me._chk_codiciTabacchiSoloNumerici.Location = New System.Drawing.Point(446, 431)
        Me._chk_codiciTabacchiSoloNumerici.Name = "_chk_codiciTabacchiSoloNumerici"
        Me._chk_codiciTabacchiSoloNumerici.Size = New System.Drawing.Size(15, 14)
        Me._chk_codiciTabacchiSoloNumerici.TabIndex = 367
        Me._chk_codiciTabacchiSoloNumerici.UseVisualStyleBackColor = True
        '
        '_cmb_RigaMultipla
        '
        Me._cmb_RigaMultipla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_RigaMultipla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_RigaMultipla.FormattingEnabled = True
        Me._cmb_RigaMultipla.Items.AddRange(New Object() {"SI", "NO", "SI, RICHIEDI CLIENTE"})
        Me._cmb_RigaMultipla.Location = New System.Drawing.Point(167, 128)
        Me._cmb_RigaMultipla.Name = "_cmb_RigaMultipla"
        Me._cmb_RigaMultipla.Size = New System.Drawing.Size(148, 21)
        Me._cmb_RigaMultipla.TabIndex = 359
        '
        '_chk_AbilitagestioneFocus
        '
        Me._chk_AbilitagestioneFocus.AutoSize = True
        Me._chk_AbilitagestioneFocus.Location = New System.Drawing.Point(446, 410)
        Me._chk_AbilitagestioneFocus.Name = "_chk_AbilitagestioneFocus"
        Me._chk_AbilitagestioneFocus.Size = New System.Drawing.Size(15, 14)
        Me._chk_AbilitagestioneFocus.TabIndex = 354
        Me._chk_AbilitagestioneFocus.UseVisualStyleBackColor = True
        '
        '_chk_tipoStatVendite
        '
        Me._chk_tipoStatVendite.AutoSize = True
        Me._chk_tipoStatVendite.Location = New System.Drawing.Point(446, 389)
        Me._chk_tipoStatVendite.Name = "_chk_tipoStatVendite"
        Me._chk_tipoStatVendite.Size = New System.Drawing.Size(15, 14)
        Me._chk_tipoStatVendite.TabIndex = 349
        Me._chk_tipoStatVendite.UseVisualStyleBackColor = True
        '
        '_cmbFornitoriForImpo
        '
        Me._cmbFornitoriForImpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbFornitoriForImpo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbFornitoriForImpo.FormattingEnabled = True
        Me._cmbFornitoriForImpo.Location = New System.Drawing.Point(167, 101)
        Me._cmbFornitoriForImpo.Name = "_cmbFornitoriForImpo"
        Me._cmbFornitoriForImpo.Size = New System.Drawing.Size(294, 21)
        Me._cmbFornitoriForImpo.TabIndex = 342
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(12, 431)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(243, 14)
        Me.Label22.TabIndex = 366
        Me.Label22.Text = "Codici Prodotti SOLO Numerici :"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(11, 356)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(274, 18)
        Me.Label23.TabIndex = 360
        Me.Label23.Text = "Aumento % del venduto per Generazione Automatica :"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(11, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 18)
        Me.Label19.TabIndex = 358
        Me.Label19.Text = "Permetti Riga Multipla :"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(11, 157)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 18)
        Me.Label21.TabIndex = 355
        Me.Label21.Text = "Tasto per Focus  :"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(12, 410)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(243, 14)
        Me.Label20.TabIndex = 353
        Me.Label20.Text = "Abilita Memoria Focus Ultima Ricerca :"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(11, 389)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(243, 14)
        Me.Label18.TabIndex = 350
        Me.Label18.Text = "Visualizza Venduto Solo in Articoli Singoli :"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(11, 332)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 20)
        Me.Label13.TabIndex = 347
        Me.Label13.Text = "Visualizza Venduto x Gg :"
        '
        '_bn_varieSoloIlfornitore
        '
        Me._bn_varieSoloIlfornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_varieSoloIlfornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_varieSoloIlfornitore.ForeColor = System.Drawing.Color.White
        Me._bn_varieSoloIlfornitore.Location = New System.Drawing.Point(272, 518)
        Me._bn_varieSoloIlfornitore.Name = "_bn_varieSoloIlfornitore"
        Me._bn_varieSoloIlfornitore.Size = New System.Drawing.Size(192, 47)
        Me._bn_varieSoloIlfornitore.TabIndex = 345
        Me._bn_varieSoloIlfornitore.Text = "Salva per il Fornitore Selezionato"
        Me._bn_varieSoloIlfornitore.UseVisualStyleBackColor = False
        '
        '_bn_varieTuttiIfornitori
        '
        Me._bn_varieTuttiIfornitori.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_varieTuttiIfornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_varieTuttiIfornitori.ForeColor = System.Drawing.Color.White
        Me._bn_varieTuttiIfornitori.Location = New System.Drawing.Point(10, 518)
        Me._bn_varieTuttiIfornitori.Name = "_bn_varieTuttiIfornitori"
        Me._bn_varieTuttiIfornitori.Size = New System.Drawing.Size(192, 47)
        Me._bn_varieTuttiIfornitori.TabIndex = 344
        Me._bn_varieTuttiIfornitori.Text = "Salva per Tutti i Fornitori"
        Me._bn_varieTuttiIfornitori.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(11, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 20)
        Me.Label10.TabIndex = 343
        Me.Label10.Text = "Fornitore :"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(11, 282)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(182, 18)
        Me.Label9.TabIndex = 339
        Me.Label9.Text = "N° Massimo Decimali  Quantità :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(11, 307)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(153, 20)
        Me.Label7.TabIndex = 335
        Me.Label7.Text = "Salva Aut. Report  in PDF in :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(11, 258)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(202, 18)
        Me.Label6.TabIndex = 331
        Me.Label6.Text = "N° Massimo Decimali Prezzo Acquisto :  "
        '
        '_bn_DISArchivia
        '
        Me._bn_DISArchivia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_DISArchivia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_DISArchivia.ForeColor = System.Drawing.Color.White
        Me._bn_DISArchivia.Location = New System.Drawing.Point(292, 41)
        Me._bn_DISArchivia.Name = "_bn_DISArchivia"
        Me._bn_DISArchivia.Size = New System.Drawing.Size(172, 35)
        Me._bn_DISArchivia.TabIndex = 330
        Me._bn_DISArchivia.Text = "Ripristina Ordini Evasi Archiviati"
        Me._bn_DISArchivia.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(289, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 20)
        Me.Label4.TabIndex = 327
        Me.Label4.Text = "Alla Data :"
        '
        '_lblPeso
        '
        Me._lblPeso.BackColor = System.Drawing.Color.Transparent
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.Black
        Me._lblPeso.Location = New System.Drawing.Point(9, 13)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(77, 20)
        Me._lblPeso.TabIndex = 324
        Me._lblPeso.Text = "Dalla Data :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(454, 10)
        Me.GroupBox3.TabIndex = 267
        Me.GroupBox3.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._bn_allineaConPrezziAnagrafica)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me._bn_Ricezione)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me._bn_RipristinaOrdineEliminato)
        Me.TabPage1.Controls.Add(Me._dgv_listaNumeri)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(480, 572)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ripristino Ordini / Allinea Prezzi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        '_bn_allineaConPrezziAnagrafica
        '
        Me._bn_allineaConPrezziAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_allineaConPrezziAnagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_allineaConPrezziAnagrafica.ForeColor = System.Drawing.Color.White
        Me._bn_allineaConPrezziAnagrafica.Location = New System.Drawing.Point(55, 509)
        Me._bn_allineaConPrezziAnagrafica.Name = "_bn_allineaConPrezziAnagrafica"
        Me._bn_allineaConPrezziAnagrafica.Size = New System.Drawing.Size(376, 45)
        Me._bn_allineaConPrezziAnagrafica.TabIndex = 273
        Me._bn_allineaConPrezziAnagrafica.Text = "Aggiorna Prezzi Ordine"
        Me._bn_allineaConPrezziAnagrafica.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(55, 490)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(379, 10)
        Me.GroupBox6.TabIndex = 272
        Me.GroupBox6.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(54, 417)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(379, 10)
        Me.GroupBox7.TabIndex = 271
        Me.GroupBox7.TabStop = False
        '
        '_bn_Ricezione
        '
        Me._bn_Ricezione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Ricezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_Ricezione.ForeColor = System.Drawing.Color.White
        Me._bn_Ricezione.Location = New System.Drawing.Point(52, 439)
        Me._bn_Ricezione.Name = "_bn_Ricezione"
        Me._bn_Ricezione.Size = New System.Drawing.Size(379, 45)
        Me._bn_Ricezione.TabIndex = 270
        Me._bn_Ricezione.Text = "Sposta Ordine Evaso in Ricezione"
        Me._bn_Ricezione.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 261
        Me.Label1.Text = "ORDINI ELIMINATI"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me._chkRIGOVENDITA)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posRIGOVENDITA)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me._chk_Multifornitori)
        Me.TabPage2.Controls.Add(Me._chk_prezzoAcqNetto)
        Me.TabPage2.Controls.Add(Me._chk_scontoPerc)
        Me.TabPage2.Controls.Add(Me._chk_scontoValore)
        Me.TabPage2.Controls.Add(Me._chk_btnAna)
        Me.TabPage2.Controls.Add(Me._cmbFornitori)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me._chk_vendite)
        Me.TabPage2.Controls.Add(Me._bnAssociaAllFornitori)
        Me.TabPage2.Controls.Add(Me._bnAssociaAlFornitore)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me._chk_denominazione)
        Me.TabPage2.Controls.Add(Me._chkQTA)
        Me.TabPage2.Controls.Add(Me._chk_UDM)
        Me.TabPage2.Controls.Add(Me._chk_PRZACQ)
        Me.TabPage2.Controls.Add(Me._chkRIGO)
        Me.TabPage2.Controls.Add(Me._chkGiacenza)
        Me.TabPage2.Controls.Add(Me._chk_cliente)
        Me.TabPage2.Controls.Add(Me._chk_PrzVen)
        Me.TabPage2.Controls.Add(Me._chk_Automatico)
        Me.TabPage2.Controls.Add(Me._chk_KG)
        Me.TabPage2.Controls.Add(Me._chkCONF)
        Me.TabPage2.Controls.Add(Me._chk_CodArtforn)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me._txtPLUS_MultiFornitori)
        Me.TabPage2.Controls.Add(Me._txtPLUS_prezzoAcqNetto)
        Me.TabPage2.Controls.Add(Me._txtPLUS_scontoPerc)
        Me.TabPage2.Controls.Add(Me._txtPLUS_scontoValore)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posbtnAna)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posVENDITE)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posCONF)
        Me.TabPage2.Controls.Add(Me._txtPLUS_PosKG)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posAutomatico)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posPRZVEN)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posCliente)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posGIACENZA)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posRIGO)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posPRZACQ)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posUDM)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posQTA)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posdenominazione)
        Me.TabPage2.Controls.Add(Me._txtPLUS_posCodArtForn)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(480, 572)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Layout Griglia Prodotti"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        '_chkRIGOVENDITA
        '
        Me._chkRIGOVENDITA.AutoSize = True
        Me._chkRIGOVENDITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRIGOVENDITA.Location = New System.Drawing.Point(260, 170)
        Me._chkRIGOVENDITA.Name = "_chkRIGOVENDITA"
        Me._chkRIGOVENDITA.Size = New System.Drawing.Size(120, 17)
        Me._chkRIGOVENDITA.TabIndex = 315
        Me._chkRIGOVENDITA.Text = "Totale Vendita Riga"
        Me._chkRIGOVENDITA.UseVisualStyleBackColor = True
        '
        '_txtPLUS_posRIGOVENDITA
        '
        Me._txtPLUS_posRIGOVENDITA.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posRIGOVENDITA.Location = New System.Drawing.Point(406, 169)
        Me._txtPLUS_posRIGOVENDITA.Name = "_txtPLUS_posRIGOVENDITA"
        Me._txtPLUS_posRIGOVENDITA.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posRIGOVENDITA.TabIndex = 316
        Me._txtPLUS_posRIGOVENDITA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posRIGOVENDITA.BELNEZA_Segno = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(400, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(49, 10)
        Me.GroupBox1.TabIndex = 314
        Me.GroupBox1.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Location = New System.Drawing.Point(254, 63)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(137, 10)
        Me.GroupBox14.TabIndex = 313
        Me.GroupBox14.TabStop = False
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(397, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 20)
        Me.Label34.TabIndex = 312
        Me.Label34.Text = "Posizione :"
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(252, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 20)
        Me.Label35.TabIndex = 311
        Me.Label35.Text = "Nome Colonna :"
        '
        '_chk_Multifornitori
        '
        Me._chk_Multifornitori.AutoSize = True
        Me._chk_Multifornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_Multifornitori.Location = New System.Drawing.Point(260, 146)
        Me._chk_Multifornitori.Name = "_chk_Multifornitori"
        Me._chk_Multifornitori.Size = New System.Drawing.Size(133, 17)
        Me._chk_Multifornitori.TabIndex = 309
        Me._chk_Multifornitori.Text = "Presenza Multifornitore"
        Me._chk_Multifornitori.UseVisualStyleBackColor = True
        '
        '_chk_prezzoAcqNetto
        '
        Me._chk_prezzoAcqNetto.AutoSize = True
        Me._chk_prezzoAcqNetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_prezzoAcqNetto.Location = New System.Drawing.Point(260, 119)
        Me._chk_prezzoAcqNetto.Name = "_chk_prezzoAcqNetto"
        Me._chk_prezzoAcqNetto.Size = New System.Drawing.Size(131, 17)
        Me._chk_prezzoAcqNetto.TabIndex = 305
        Me._chk_prezzoAcqNetto.Text = "Prezzo Acquisto Netto"
        Me._chk_prezzoAcqNetto.UseVisualStyleBackColor = True
        '
        '_chk_scontoPerc
        '
        Me._chk_scontoPerc.AutoSize = True
        Me._chk_scontoPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_scontoPerc.Location = New System.Drawing.Point(260, 91)
        Me._chk_scontoPerc.Name = "_chk_scontoPerc"
        Me._chk_scontoPerc.Size = New System.Drawing.Size(120, 17)
        Me._chk_scontoPerc.TabIndex = 304
        Me._chk_scontoPerc.Text = "Sconto Percentuale"
        Me._chk_scontoPerc.UseVisualStyleBackColor = True
        '
        '_chk_scontoValore
        '
        Me._chk_scontoValore.AutoSize = True
        Me._chk_scontoValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_scontoValore.Location = New System.Drawing.Point(19, 435)
        Me._chk_scontoValore.Name = "_chk_scontoValore"
        Me._chk_scontoValore.Size = New System.Drawing.Size(90, 17)
        Me._chk_scontoValore.TabIndex = 303
        Me._chk_scontoValore.Text = "ScontoValore"
        Me._chk_scontoValore.UseVisualStyleBackColor = True
        '
        '_chk_btnAna
        '
        Me._chk_btnAna.AutoSize = True
        Me._chk_btnAna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_btnAna.Location = New System.Drawing.Point(19, 411)
        Me._chk_btnAna.Name = "_chk_btnAna"
        Me._chk_btnAna.Size = New System.Drawing.Size(127, 17)
        Me._chk_btnAna.TabIndex = 273
        Me._chk_btnAna.Text = "Pulsante Anagrafiche"
        Me._chk_btnAna.UseVisualStyleBackColor = True
        '
        '_cmbFornitori
        '
        Me._cmbFornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbFornitori.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbFornitori.FormattingEnabled = True
        Me._cmbFornitori.Location = New System.Drawing.Point(79, 11)
        Me._cmbFornitori.Name = "_cmbFornitori"
        Me._cmbFornitori.Size = New System.Drawing.Size(370, 21)
        Me._cmbFornitori.TabIndex = 79
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(165, 63)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(49, 10)
        Me.GroupBox5.TabIndex = 269
        Me.GroupBox5.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(19, 63)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(137, 10)
        Me.GroupBox4.TabIndex = 268
        Me.GroupBox4.TabStop = False
        '
        '_chk_vendite
        '
        Me._chk_vendite.AutoSize = True
        Me._chk_vendite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_vendite.Location = New System.Drawing.Point(19, 387)
        Me._chk_vendite.Name = "_chk_vendite"
        Me._chk_vendite.Size = New System.Drawing.Size(119, 17)
        Me._chk_vendite.TabIndex = 271
        Me._chk_vendite.Text = "Totale Qta Venduta"
        Me._chk_vendite.UseVisualStyleBackColor = True
        '
        '_bnAssociaAllFornitori
        '
        Me._bnAssociaAllFornitori.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAssociaAllFornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bnAssociaAllFornitori.ForeColor = System.Drawing.Color.White
        Me._bnAssociaAllFornitori.Location = New System.Drawing.Point(19, 480)
        Me._bnAssociaAllFornitori.Name = "_bnAssociaAllFornitori"
        Me._bnAssociaAllFornitori.Size = New System.Drawing.Size(140, 63)
        Me._bnAssociaAllFornitori.TabIndex = 270
        Me._bnAssociaAllFornitori.Text = "Associa a Tutti i Fornitori"
        Me._bnAssociaAllFornitori.UseVisualStyleBackColor = False
        '
        '_bnAssociaAlFornitore
        '
        Me._bnAssociaAlFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAssociaAlFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bnAssociaAlFornitore.ForeColor = System.Drawing.Color.White
        Me._bnAssociaAlFornitore.Location = New System.Drawing.Point(320, 480)
        Me._bnAssociaAlFornitore.Name = "_bnAssociaAlFornitore"
        Me._bnAssociaAlFornitore.Size = New System.Drawing.Size(140, 63)
        Me._bnAssociaAlFornitore.TabIndex = 261
        Me._bnAssociaAlFornitore.Text = "Associa al Fornitore Selezionato"
        Me._bnAssociaAlFornitore.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(162, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 20)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Posizione :"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Nome Colonna :"
        '
        '_chk_denominazione
        '
        Me._chk_denominazione.AutoSize = True
        Me._chk_denominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_denominazione.Location = New System.Drawing.Point(18, 118)
        Me._chk_denominazione.Name = "_chk_denominazione"
        Me._chk_denominazione.Size = New System.Drawing.Size(99, 17)
        Me._chk_denominazione.TabIndex = 103
        Me._chk_denominazione.Text = "Denominazione"
        Me._chk_denominazione.UseVisualStyleBackColor = True
        '
        '_chkQTA
        '
        Me._chkQTA.AutoSize = True
        Me._chkQTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkQTA.Location = New System.Drawing.Point(18, 144)
        Me._chkQTA.Name = "_chkQTA"
        Me._chkQTA.Size = New System.Drawing.Size(66, 17)
        Me._chkQTA.TabIndex = 101
        Me._chkQTA.Text = "Quantità"
        Me._chkQTA.UseVisualStyleBackColor = True
        '
        '_chk_UDM
        '
        Me._chk_UDM.AutoSize = True
        Me._chk_UDM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_UDM.Location = New System.Drawing.Point(18, 170)
        Me._chk_UDM.Name = "_chk_UDM"
        Me._chk_UDM.Size = New System.Drawing.Size(96, 17)
        Me._chk_UDM.TabIndex = 99
        Me._chk_UDM.Text = "Unità di Misura"
        Me._chk_UDM.UseVisualStyleBackColor = True
        '
        '_chk_PRZACQ
        '
        Me._chk_PRZACQ.AutoSize = True
        Me._chk_PRZACQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_PRZACQ.Location = New System.Drawing.Point(18, 195)
        Me._chk_PRZACQ.Name = "_chk_PRZACQ"
        Me._chk_PRZACQ.Size = New System.Drawing.Size(141, 17)
        Me._chk_PRZACQ.TabIndex = 97
        Me._chk_PRZACQ.Text = "Prezzo Unitario Acquisto"
        Me._chk_PRZACQ.UseVisualStyleBackColor = True
        '
        '_chkRIGO
        '
        Me._chkRIGO.AutoSize = True
        Me._chkRIGO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRIGO.Location = New System.Drawing.Point(18, 219)
        Me._chkRIGO.Name = "_chkRIGO"
        Me._chkRIGO.Size = New System.Drawing.Size(125, 17)
        Me._chkRIGO.TabIndex = 95
        Me._chkRIGO.Text = "Totale Acquisto Riga"
        Me._chkRIGO.UseVisualStyleBackColor = True
        '
        '_chkGiacenza
        '
        Me._chkGiacenza.AutoSize = True
        Me._chkGiacenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkGiacenza.Location = New System.Drawing.Point(18, 242)
        Me._chkGiacenza.Name = "_chkGiacenza"
        Me._chkGiacenza.Size = New System.Drawing.Size(71, 17)
        Me._chkGiacenza.TabIndex = 93
        Me._chkGiacenza.Text = "Giacenza"
        Me._chkGiacenza.UseVisualStyleBackColor = True
        '
        '_chk_cliente
        '
        Me._chk_cliente.AutoSize = True
        Me._chk_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_cliente.Location = New System.Drawing.Point(18, 267)
        Me._chk_cliente.Name = "_chk_cliente"
        Me._chk_cliente.Size = New System.Drawing.Size(58, 17)
        Me._chk_cliente.TabIndex = 91
        Me._chk_cliente.Text = "Cliente"
        Me._chk_cliente.UseVisualStyleBackColor = True
        '
        '_chk_PrzVen
        '
        Me._chk_PrzVen.AutoSize = True
        Me._chk_PrzVen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_PrzVen.Location = New System.Drawing.Point(18, 291)
        Me._chk_PrzVen.Name = "_chk_PrzVen"
        Me._chk_PrzVen.Size = New System.Drawing.Size(136, 17)
        Me._chk_PrzVen.TabIndex = 89
        Me._chk_PrzVen.Text = "Prezzo Unitario Vendita"
        Me._chk_PrzVen.UseVisualStyleBackColor = True
        '
        '_chk_Automatico
        '
        Me._chk_Automatico.AutoSize = True
        Me._chk_Automatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_Automatico.Location = New System.Drawing.Point(18, 315)
        Me._chk_Automatico.Name = "_chk_Automatico"
        Me._chk_Automatico.Size = New System.Drawing.Size(125, 17)
        Me._chk_Automatico.TabIndex = 87
        Me._chk_Automatico.Text = "Automatico/Manuale"
        Me._chk_Automatico.UseVisualStyleBackColor = True
        '
        '_chk_KG
        '
        Me._chk_KG.AutoSize = True
        Me._chk_KG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_KG.Location = New System.Drawing.Point(18, 339)
        Me._chk_KG.Name = "_chk_KG"
        Me._chk_KG.Size = New System.Drawing.Size(68, 17)
        Me._chk_KG.TabIndex = 85
        Me._chk_KG.Text = "KG (chili)"
        Me._chk_KG.UseVisualStyleBackColor = True
        '
        '_chkCONF
        '
        Me._chkCONF.AutoSize = True
        Me._chkCONF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCONF.Location = New System.Drawing.Point(18, 363)
        Me._chkCONF.Name = "_chkCONF"
        Me._chkCONF.Size = New System.Drawing.Size(115, 17)
        Me._chkCONF.TabIndex = 83
        Me._chkCONF.Text = "CONF. (confezioni)"
        Me._chkCONF.UseVisualStyleBackColor = True
        '
        '_chk_CodArtforn
        '
        Me._chk_CodArtforn.AutoSize = True
        Me._chk_CodArtforn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_CodArtforn.Location = New System.Drawing.Point(18, 91)
        Me._chk_CodArtforn.Name = "_chk_CodArtforn"
        Me._chk_CodArtforn.Size = New System.Drawing.Size(122, 17)
        Me._chk_CodArtforn.TabIndex = 81
        Me._chk_CodArtforn.Text = "Codice Art. Fornitore"
        Me._chk_CodArtforn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 20)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Fornitore :"
        '
        '_txtPLUS_MultiFornitori
        '
        Me._txtPLUS_MultiFornitori.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_MultiFornitori.Location = New System.Drawing.Point(406, 145)
        Me._txtPLUS_MultiFornitori.Name = "_txtPLUS_MultiFornitori"
        Me._txtPLUS_MultiFornitori.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_MultiFornitori.TabIndex = 310
        Me._txtPLUS_MultiFornitori.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_MultiFornitori.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_MultiFornitori.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_MultiFornitori.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_MultiFornitori.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_MultiFornitori.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_MultiFornitori.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_MultiFornitori.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_MultiFornitori.BELNEZA_Segno = False
        '
        '_txtPLUS_prezzoAcqNetto
        '
        Me._txtPLUS_prezzoAcqNetto.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_prezzoAcqNetto.Location = New System.Drawing.Point(406, 119)
        Me._txtPLUS_prezzoAcqNetto.Name = "_txtPLUS_prezzoAcqNetto"
        Me._txtPLUS_prezzoAcqNetto.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_prezzoAcqNetto.TabIndex = 308
        Me._txtPLUS_prezzoAcqNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_prezzoAcqNetto.BELNEZA_Segno = False
        '
        '_txtPLUS_scontoPerc
        '
        Me._txtPLUS_scontoPerc.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_scontoPerc.Location = New System.Drawing.Point(405, 90)
        Me._txtPLUS_scontoPerc.Name = "_txtPLUS_scontoPerc"
        Me._txtPLUS_scontoPerc.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_scontoPerc.TabIndex = 307
        Me._txtPLUS_scontoPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_scontoPerc.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_scontoPerc.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_scontoPerc.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_scontoPerc.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_scontoPerc.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_scontoPerc.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_scontoPerc.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_scontoPerc.BELNEZA_Segno = False
        '
        '_txtPLUS_scontoValore
        '
        Me._txtPLUS_scontoValore.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_scontoValore.Location = New System.Drawing.Point(170, 434)
        Me._txtPLUS_scontoValore.Name = "_txtPLUS_scontoValore"
        Me._txtPLUS_scontoValore.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_scontoValore.TabIndex = 306
        Me._txtPLUS_scontoValore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_scontoValore.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_scontoValore.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_scontoValore.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_scontoValore.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_scontoValore.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_scontoValore.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_scontoValore.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_scontoValore.BELNEZA_Segno = False
        '
        '_txtPLUS_posbtnAna
        '
        Me._txtPLUS_posbtnAna.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posbtnAna.Location = New System.Drawing.Point(170, 410)
        Me._txtPLUS_posbtnAna.Name = "_txtPLUS_posbtnAna"
        Me._txtPLUS_posbtnAna.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posbtnAna.TabIndex = 302
        Me._txtPLUS_posbtnAna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posbtnAna.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posbtnAna.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posbtnAna.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posbtnAna.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posbtnAna.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posbtnAna.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posbtnAna.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posbtnAna.BELNEZA_Segno = False
        '
        '_txtPLUS_posVENDITE
        '
        Me._txtPLUS_posVENDITE.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posVENDITE.Location = New System.Drawing.Point(170, 386)
        Me._txtPLUS_posVENDITE.Name = "_txtPLUS_posVENDITE"
        Me._txtPLUS_posVENDITE.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posVENDITE.TabIndex = 301
        Me._txtPLUS_posVENDITE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posVENDITE.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posVENDITE.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posVENDITE.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posVENDITE.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posVENDITE.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posVENDITE.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posVENDITE.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posVENDITE.BELNEZA_Segno = False
        '
        '_txtPLUS_posCONF
        '
        Me._txtPLUS_posCONF.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posCONF.Location = New System.Drawing.Point(170, 362)
        Me._txtPLUS_posCONF.Name = "_txtPLUS_posCONF"
        Me._txtPLUS_posCONF.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posCONF.TabIndex = 300
        Me._txtPLUS_posCONF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posCONF.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posCONF.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posCONF.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posCONF.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posCONF.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posCONF.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posCONF.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posCONF.BELNEZA_Segno = False
        '
        '_txtPLUS_PosKG
        '
        Me._txtPLUS_PosKG.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_PosKG.Location = New System.Drawing.Point(169, 338)
        Me._txtPLUS_PosKG.Name = "_txtPLUS_PosKG"
        Me._txtPLUS_PosKG.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_PosKG.TabIndex = 299
        Me._txtPLUS_PosKG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_PosKG.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_PosKG.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_PosKG.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_PosKG.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_PosKG.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_PosKG.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_PosKG.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_PosKG.BELNEZA_Segno = False
        '
        '_txtPLUS_posAutomatico
        '
        Me._txtPLUS_posAutomatico.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posAutomatico.Location = New System.Drawing.Point(169, 314)
        Me._txtPLUS_posAutomatico.Name = "_txtPLUS_posAutomatico"
        Me._txtPLUS_posAutomatico.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posAutomatico.TabIndex = 298
        Me._txtPLUS_posAutomatico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posAutomatico.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posAutomatico.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posAutomatico.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posAutomatico.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posAutomatico.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posAutomatico.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posAutomatico.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posAutomatico.BELNEZA_Segno = False
        '
        '_txtPLUS_posPRZVEN
        '
        Me._txtPLUS_posPRZVEN.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posPRZVEN.Location = New System.Drawing.Point(169, 290)
        Me._txtPLUS_posPRZVEN.Name = "_txtPLUS_posPRZVEN"
        Me._txtPLUS_posPRZVEN.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posPRZVEN.TabIndex = 297
        Me._txtPLUS_posPRZVEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posPRZVEN.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posPRZVEN.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posPRZVEN.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posPRZVEN.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posPRZVEN.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posPRZVEN.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posPRZVEN.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posPRZVEN.BELNEZA_Segno = False
        '
        '_txtPLUS_posCliente
        '
        Me._txtPLUS_posCliente.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posCliente.Location = New System.Drawing.Point(169, 266)
        Me._txtPLUS_posCliente.Name = "_txtPLUS_posCliente"
        Me._txtPLUS_posCliente.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posCliente.TabIndex = 296
        Me._txtPLUS_posCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posCliente.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posCliente.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posCliente.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posCliente.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posCliente.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posCliente.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posCliente.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posCliente.BELNEZA_Segno = False
        '
        '_txtPLUS_posGIACENZA
        '
        Me._txtPLUS_posGIACENZA.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posGIACENZA.Location = New System.Drawing.Point(170, 242)
        Me._txtPLUS_posGIACENZA.Name = "_txtPLUS_posGIACENZA"
        Me._txtPLUS_posGIACENZA.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posGIACENZA.TabIndex = 295
        Me._txtPLUS_posGIACENZA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posGIACENZA.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posGIACENZA.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posGIACENZA.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posGIACENZA.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posGIACENZA.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posGIACENZA.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posGIACENZA.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posGIACENZA.BELNEZA_Segno = False
        '
        '_txtPLUS_posRIGO
        '
        Me._txtPLUS_posRIGO.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posRIGO.Location = New System.Drawing.Point(170, 218)
        Me._txtPLUS_posRIGO.Name = "_txtPLUS_posRIGO"
        Me._txtPLUS_posRIGO.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posRIGO.TabIndex = 294
        Me._txtPLUS_posRIGO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posRIGO.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posRIGO.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posRIGO.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posRIGO.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posRIGO.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posRIGO.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posRIGO.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posRIGO.BELNEZA_Segno = False
        '
        '_txtPLUS_posPRZACQ
        '
        Me._txtPLUS_posPRZACQ.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posPRZACQ.Location = New System.Drawing.Point(170, 194)
        Me._txtPLUS_posPRZACQ.Name = "_txtPLUS_posPRZACQ"
        Me._txtPLUS_posPRZACQ.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posPRZACQ.TabIndex = 293
        Me._txtPLUS_posPRZACQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posPRZACQ.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posPRZACQ.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posPRZACQ.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posPRZACQ.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posPRZACQ.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posPRZACQ.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posPRZACQ.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posPRZACQ.BELNEZA_Segno = False
        '
        '_txtPLUS_posUDM
        '
        Me._txtPLUS_posUDM.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posUDM.Location = New System.Drawing.Point(170, 169)
        Me._txtPLUS_posUDM.Name = "_txtPLUS_posUDM"
        Me._txtPLUS_posUDM.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posUDM.TabIndex = 292
        Me._txtPLUS_posUDM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posUDM.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posUDM.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posUDM.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posUDM.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posUDM.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posUDM.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posUDM.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posUDM.BELNEZA_Segno = False
        '
        '_txtPLUS_posQTA
        '
        Me._txtPLUS_posQTA.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posQTA.Location = New System.Drawing.Point(170, 144)
        Me._txtPLUS_posQTA.Name = "_txtPLUS_posQTA"
        Me._txtPLUS_posQTA.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posQTA.TabIndex = 291
        Me._txtPLUS_posQTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posQTA.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posQTA.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posQTA.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posQTA.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posQTA.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posQTA.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posQTA.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posQTA.BELNEZA_Segno = False
        '
        '_txtPLUS_posdenominazione
        '
        Me._txtPLUS_posdenominazione.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posdenominazione.Location = New System.Drawing.Point(170, 118)
        Me._txtPLUS_posdenominazione.Name = "_txtPLUS_posdenominazione"
        Me._txtPLUS_posdenominazione.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posdenominazione.TabIndex = 290
        Me._txtPLUS_posdenominazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posdenominazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posdenominazione.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posdenominazione.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posdenominazione.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posdenominazione.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posdenominazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posdenominazione.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posdenominazione.BELNEZA_Segno = False
        '
        '_txtPLUS_posCodArtForn
        '
        Me._txtPLUS_posCodArtForn.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_posCodArtForn.Location = New System.Drawing.Point(170, 90)
        Me._txtPLUS_posCodArtForn.Name = "_txtPLUS_posCodArtForn"
        Me._txtPLUS_posCodArtForn.Size = New System.Drawing.Size(29, 18)
        Me._txtPLUS_posCodArtForn.TabIndex = 289
        Me._txtPLUS_posCodArtForn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_posCodArtForn.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_posCodArtForn.BELNEZA_caratteriConsentiti = "I"c
        Me._txtPLUS_posCodArtForn.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_posCodArtForn.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_posCodArtForn.BELNEZA_limiteImmissioneCaratteriTotali = 2
        Me._txtPLUS_posCodArtForn.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_posCodArtForn.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_posCodArtForn.BELNEZA_Segno = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me._cmb_CategoriaTabacchi)
        Me.TabPage4.Controls.Add(Me._cmbArticoloTabacchi)
        Me.TabPage4.Controls.Add(Me._txt_linkLogista)
        Me.TabPage4.Controls.Add(Me._cmb_invioProdottiTabacchi)
        Me.TabPage4.Controls.Add(Me._cmb_FornitoreTabacchi)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me._bn_salvaSitoLogista)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(480, 572)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "TABACCHI"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        '_cmb_CategoriaTabacchi
        '
        Me._cmb_CategoriaTabacchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_CategoriaTabacchi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_CategoriaTabacchi.FormattingEnabled = True
        Me._cmb_CategoriaTabacchi.Location = New System.Drawing.Point(160, 74)
        Me._cmb_CategoriaTabacchi.Name = "_cmb_CategoriaTabacchi"
        Me._cmb_CategoriaTabacchi.Size = New System.Drawing.Size(294, 21)
        Me._cmb_CategoriaTabacchi.TabIndex = 344
        '
        '_cmbArticoloTabacchi
        '
        Me._cmbArticoloTabacchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbArticoloTabacchi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbArticoloTabacchi.FormattingEnabled = True
        Me._cmbArticoloTabacchi.Location = New System.Drawing.Point(162, 127)
        Me._cmbArticoloTabacchi.Name = "_cmbArticoloTabacchi"
        Me._cmbArticoloTabacchi.Size = New System.Drawing.Size(292, 21)
        Me._cmbArticoloTabacchi.TabIndex = 360
        '
        '_txt_linkLogista
        '
        Me._txt_linkLogista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_linkLogista.Location = New System.Drawing.Point(162, 185)
        Me._txt_linkLogista.Name = "_txt_linkLogista"
        Me._txt_linkLogista.Size = New System.Drawing.Size(216, 20)
        Me._txt_linkLogista.TabIndex = 352
        '
        '_cmb_invioProdottiTabacchi
        '
        Me._cmb_invioProdottiTabacchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_invioProdottiTabacchi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_invioProdottiTabacchi.FormattingEnabled = True
        Me._cmb_invioProdottiTabacchi.Location = New System.Drawing.Point(189, 232)
        Me._cmb_invioProdottiTabacchi.Name = "_cmb_invioProdottiTabacchi"
        Me._cmb_invioProdottiTabacchi.Size = New System.Drawing.Size(265, 21)
        Me._cmb_invioProdottiTabacchi.TabIndex = 361
        '
        '_cmb_FornitoreTabacchi
        '
        Me._cmb_FornitoreTabacchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_FornitoreTabacchi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_FornitoreTabacchi.FormattingEnabled = True
        Me._cmb_FornitoreTabacchi.Location = New System.Drawing.Point(162, 21)
        Me._cmb_FornitoreTabacchi.Name = "_cmb_FornitoreTabacchi"
        Me._cmb_FornitoreTabacchi.Size = New System.Drawing.Size(292, 21)
        Me._cmb_FornitoreTabacchi.TabIndex = 354
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(20, 235)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(198, 20)
        Me.Label17.TabIndex = 362
        Me.Label17.Text = "Invio Prodotti Nuovi a BELNEZA :"
        '
        'GroupBox11
        '
        Me.GroupBox11.Location = New System.Drawing.Point(20, 262)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(434, 10)
        Me.GroupBox11.TabIndex = 352
        Me.GroupBox11.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(23, 156)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(431, 10)
        Me.GroupBox10.TabIndex = 359
        Me.GroupBox10.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(23, 104)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(431, 10)
        Me.GroupBox9.TabIndex = 356
        Me.GroupBox9.TabStop = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(19, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(199, 20)
        Me.Label16.TabIndex = 358
        Me.Label16.Text = "Articolo Default Tabacchi :"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(19, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(169, 20)
        Me.Label15.TabIndex = 355
        Me.Label15.Text = "Fornitore Tabacchi :"
        '
        '_bn_salvaSitoLogista
        '
        Me._bn_salvaSitoLogista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_salvaSitoLogista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_salvaSitoLogista.ForeColor = System.Drawing.Color.White
        Me._bn_salvaSitoLogista.Location = New System.Drawing.Point(384, 183)
        Me._bn_salvaSitoLogista.Name = "_bn_salvaSitoLogista"
        Me._bn_salvaSitoLogista.Size = New System.Drawing.Size(70, 22)
        Me._bn_salvaSitoLogista.TabIndex = 353
        Me._bn_salvaSitoLogista.Text = "Salva "
        Me._bn_salvaSitoLogista.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(20, 211)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(434, 10)
        Me.GroupBox8.TabIndex = 351
        Me.GroupBox8.TabStop = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 188)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(169, 20)
        Me.Label14.TabIndex = 351
        Me.Label14.Text = "Sito LOGISTA :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(23, 51)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(431, 10)
        Me.GroupBox2.TabIndex = 350
        Me.GroupBox2.TabStop = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(20, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(168, 20)
        Me.Label12.TabIndex = 345
        Me.Label12.Text = "Categoria Tabacchi :"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me._dgvListaPostazioni)
        Me.TabPage6.Controls.Add(Me._dgv_ListaCategorie)
        Me.TabPage6.Controls.Add(Me._bn_AddImpoGenerazioneForOnlyOne)
        Me.TabPage6.Controls.Add(Me._bn_AddImpoGenerazioneForAll)
        Me.TabPage6.Controls.Add(Me._cmbFornitoreXgenerazione)
        Me.TabPage6.Controls.Add(Me.Label33)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(480, 572)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Generazione "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        '_dgvListaPostazioni
        '
        Me._dgvListaPostazioni.AllowUserToAddRows = False
        Me._dgvListaPostazioni.AllowUserToDeleteRows = False
        Me._dgvListaPostazioni.AllowUserToResizeColumns = False
        Me._dgvListaPostazioni.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me._dgvListaPostazioni.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvListaPostazioni.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvListaPostazioni.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvListaPostazioni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvListaPostazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvListaPostazioni.GridColor = System.Drawing.Color.DarkGray
        Me._dgvListaPostazioni.Location = New System.Drawing.Point(192, 49)
        Me._dgvListaPostazioni.Name = "_dgvListaPostazioni"
        Me._dgvListaPostazioni.ReadOnly = True
        Me._dgvListaPostazioni.RowHeadersVisible = False
        Me._dgvListaPostazioni.RowTemplate.Height = 35
        Me._dgvListaPostazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvListaPostazioni.ShowEditingIcon = False
        Me._dgvListaPostazioni.Size = New System.Drawing.Size(264, 118)
        Me._dgvListaPostazioni.TabIndex = 351
        '
        '_dgv_ListaCategorie
        '
        Me._dgv_ListaCategorie.AllowUserToAddRows = False
        Me._dgv_ListaCategorie.AllowUserToDeleteRows = False
        Me._dgv_ListaCategorie.AllowUserToResizeColumns = False
        Me._dgv_ListaCategorie.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me._dgv_ListaCategorie.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_ListaCategorie.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgv_ListaCategorie.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me._dgv_ListaCategorie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaCategorie.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_ListaCategorie.Location = New System.Drawing.Point(192, 173)
        Me._dgv_ListaCategorie.Name = "_dgv_ListaCategorie"
        Me._dgv_ListaCategorie.ReadOnly = True
        Me._dgv_ListaCategorie.RowHeadersVisible = False
        Me._dgv_ListaCategorie.RowTemplate.Height = 35
        Me._dgv_ListaCategorie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaCategorie.ShowEditingIcon = False
        Me._dgv_ListaCategorie.Size = New System.Drawing.Size(264, 313)
        Me._dgv_ListaCategorie.TabIndex = 349
        '
        '_bn_AddImpoGenerazioneForOnlyOne
        '
        Me._bn_AddImpoGenerazioneForOnlyOne.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_AddImpoGenerazioneForOnlyOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_AddImpoGenerazioneForOnlyOne.ForeColor = System.Drawing.Color.White
        Me._bn_AddImpoGenerazioneForOnlyOne.Location = New System.Drawing.Point(264, 507)
        Me._bn_AddImpoGenerazioneForOnlyOne.Name = "_bn_AddImpoGenerazioneForOnlyOne"
        Me._bn_AddImpoGenerazioneForOnlyOne.Size = New System.Drawing.Size(192, 47)
        Me._bn_AddImpoGenerazioneForOnlyOne.TabIndex = 347
        Me._bn_AddImpoGenerazioneForOnlyOne.Text = "Salva per il Fornitore Selezionato"
        Me._bn_AddImpoGenerazioneForOnlyOne.UseVisualStyleBackColor = False
        '
        '_bn_AddImpoGenerazioneForAll
        '
        Me._bn_AddImpoGenerazioneForAll.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_AddImpoGenerazioneForAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_AddImpoGenerazioneForAll.ForeColor = System.Drawing.Color.White
        Me._bn_AddImpoGenerazioneForAll.Location = New System.Drawing.Point(25, 507)
        Me._bn_AddImpoGenerazioneForAll.Name = "_bn_AddImpoGenerazioneForAll"
        Me._bn_AddImpoGenerazioneForAll.Size = New System.Drawing.Size(192, 47)
        Me._bn_AddImpoGenerazioneForAll.TabIndex = 346
        Me._bn_AddImpoGenerazioneForAll.Text = "Salva per Tutti i Fornitori"
        Me._bn_AddImpoGenerazioneForAll.UseVisualStyleBackColor = False
        '
        '_cmbFornitoreXgenerazione
        '
        Me._cmbFornitoreXgenerazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbFornitoreXgenerazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbFornitoreXgenerazione.FormattingEnabled = True
        Me._cmbFornitoreXgenerazione.Location = New System.Drawing.Point(86, 20)
        Me._cmbFornitoreXgenerazione.Name = "_cmbFornitoreXgenerazione"
        Me._cmbFornitoreXgenerazione.Size = New System.Drawing.Size(370, 21)
        Me._cmbFornitoreXgenerazione.TabIndex = 344
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(22, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 20)
        Me.Label33.TabIndex = 345
        Me.Label33.Text = "Fornitore :"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me._txtPLUS_percorsoImportExport)
        Me.TabPage5.Controls.Add(Me._bn_elimina)
        Me.TabPage5.Controls.Add(Me._dgv_export)
        Me.TabPage5.Controls.Add(Me._dgv_import)
        Me.TabPage5.Controls.Add(Me._cmb_ImportExport)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.Label30)
        Me.TabPage5.Controls.Add(Me._chk_BELNEZAImportExport)
        Me.TabPage5.Controls.Add(Me._lblBELNEZAImportExport)
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Controls.Add(Me._cmbEventoImportExport)
        Me.TabPage5.Controls.Add(Me._cmb_EstenzioneImportExport)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me._bn_InsertImportExport)
        Me.TabPage5.Controls.Add(Me._cmb_fornitoreForImportExport)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me._txtPLUS_nomeFileImportExport)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(480, 572)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Import/Export"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        '_bn_elimina
        '
        Me._bn_elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_elimina.ForeColor = System.Drawing.Color.White
        Me._bn_elimina.Location = New System.Drawing.Point(17, 195)
        Me._bn_elimina.Name = "_bn_elimina"
        Me._bn_elimina.Size = New System.Drawing.Size(138, 32)
        Me._bn_elimina.TabIndex = 369
        Me._bn_elimina.Text = "Elimina Settaggio"
        Me._bn_elimina.UseVisualStyleBackColor = False
        '
        '_dgv_export
        '
        Me._dgv_export.AllowUserToAddRows = False
        Me._dgv_export.AllowUserToDeleteRows = False
        Me._dgv_export.AllowUserToResizeColumns = False
        Me._dgv_export.AllowUserToResizeRows = False
        Me._dgv_export.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_export.BackgroundColor = System.Drawing.Color.White
        Me._dgv_export.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_export.GridColor = System.Drawing.Color.White
        Me._dgv_export.Location = New System.Drawing.Point(20, 423)
        Me._dgv_export.MultiSelect = False
        Me._dgv_export.Name = "_dgv_export"
        Me._dgv_export.RowHeadersVisible = False
        Me._dgv_export.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_export.Size = New System.Drawing.Size(442, 130)
        Me._dgv_export.TabIndex = 368
        '
        '_dgv_import
        '
        Me._dgv_import.AllowUserToAddRows = False
        Me._dgv_import.AllowUserToDeleteRows = False
        Me._dgv_import.AllowUserToResizeColumns = False
        Me._dgv_import.AllowUserToResizeRows = False
        Me._dgv_import.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_import.BackgroundColor = System.Drawing.Color.White
        Me._dgv_import.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_import.GridColor = System.Drawing.Color.White
        Me._dgv_import.Location = New System.Drawing.Point(21, 264)
        Me._dgv_import.MultiSelect = False
        Me._dgv_import.Name = "_dgv_import"
        Me._dgv_import.RowHeadersVisible = False
        Me._dgv_import.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_import.Size = New System.Drawing.Size(442, 130)
        Me._dgv_import.TabIndex = 367
        '
        '_cmb_ImportExport
        '
        Me._cmb_ImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_ImportExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_ImportExport.FormattingEnabled = True
        Me._cmb_ImportExport.Items.AddRange(New Object() {"Esportazione", "Importazione"})
        Me._cmb_ImportExport.Location = New System.Drawing.Point(100, 47)
        Me._cmb_ImportExport.Name = "_cmb_ImportExport"
        Me._cmb_ImportExport.Size = New System.Drawing.Size(109, 21)
        Me._cmb_ImportExport.TabIndex = 365
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(15, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(143, 20)
        Me.Label32.TabIndex = 366
        Me.Label32.Text = "Tipo Settaggio :"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(14, 150)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 33)
        Me.Label31.TabIndex = 364
        Me.Label31.Text = "Evento Attivazione :"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(14, 127)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 20)
        Me.Label30.TabIndex = 363
        Me.Label30.Text = "Tipo File :"
        '
        '_chk_BELNEZAImportExport
        '
        Me._chk_BELNEZAImportExport.AutoSize = True
        Me._chk_BELNEZAImportExport.Location = New System.Drawing.Point(228, 51)
        Me._chk_BELNEZAImportExport.Name = "_chk_BELNEZAImportExport"
        Me._chk_BELNEZAImportExport.Size = New System.Drawing.Size(15, 14)
        Me._chk_BELNEZAImportExport.TabIndex = 356
        Me._chk_BELNEZAImportExport.UseVisualStyleBackColor = True
        '
        '_lblBELNEZAImportExport
        '
        Me._lblBELNEZAImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBELNEZAImportExport.ForeColor = System.Drawing.Color.Black
        Me._lblBELNEZAImportExport.Location = New System.Drawing.Point(246, 50)
        Me._lblBELNEZAImportExport.Name = "_lblBELNEZAImportExport"
        Me._lblBELNEZAImportExport.Size = New System.Drawing.Size(112, 18)
        Me._lblBELNEZAImportExport.TabIndex = 362
        Me._lblBELNEZAImportExport.Text = "Tramite Server BELNEZA"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(14, 103)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(156, 20)
        Me.Label28.TabIndex = 361
        Me.Label28.Text = "Percorso File :"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(14, 77)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(79, 20)
        Me.Label27.TabIndex = 360
        Me.Label27.Text = "Nome File :"
        '
        '_cmbEventoImportExport
        '
        Me._cmbEventoImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbEventoImportExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbEventoImportExport.FormattingEnabled = True
        Me._cmbEventoImportExport.Items.AddRange(New Object() {"Pressione Pulsante Import/Export", "Pressione Pulsante Spedisci"})
        Me._cmbEventoImportExport.Location = New System.Drawing.Point(98, 153)
        Me._cmbEventoImportExport.Name = "_cmbEventoImportExport"
        Me._cmbEventoImportExport.Size = New System.Drawing.Size(209, 21)
        Me._cmbEventoImportExport.TabIndex = 355
        '
        '_cmb_EstenzioneImportExport
        '
        Me._cmb_EstenzioneImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_EstenzioneImportExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_EstenzioneImportExport.FormattingEnabled = True
        Me._cmb_EstenzioneImportExport.Items.AddRange(New Object() {"Xml", "Txt"})
        Me._cmb_EstenzioneImportExport.Location = New System.Drawing.Point(99, 126)
        Me._cmb_EstenzioneImportExport.Name = "_cmb_EstenzioneImportExport"
        Me._cmb_EstenzioneImportExport.Size = New System.Drawing.Size(110, 21)
        Me._cmb_EstenzioneImportExport.TabIndex = 354
        '
        'GroupBox13
        '
        Me.GroupBox13.Location = New System.Drawing.Point(183, 241)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(279, 10)
        Me.GroupBox13.TabIndex = 350
        Me.GroupBox13.TabStop = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Location = New System.Drawing.Point(182, 400)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(279, 10)
        Me.GroupBox12.TabIndex = 349
        Me.GroupBox12.TabStop = False
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(14, 400)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(187, 20)
        Me.Label26.TabIndex = 348
        Me.Label26.Text = "Settaggi attivi Esportazione :"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(15, 241)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(187, 20)
        Me.Label25.TabIndex = 347
        Me.Label25.Text = "Settaggi Attivi Importazione  :"
        '
        '_bn_InsertImportExport
        '
        Me._bn_InsertImportExport.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_InsertImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_InsertImportExport.ForeColor = System.Drawing.Color.White
        Me._bn_InsertImportExport.Location = New System.Drawing.Point(323, 195)
        Me._bn_InsertImportExport.Name = "_bn_InsertImportExport"
        Me._bn_InsertImportExport.Size = New System.Drawing.Size(138, 32)
        Me._bn_InsertImportExport.TabIndex = 346
        Me._bn_InsertImportExport.Text = "Inserisci Settaggio"
        Me._bn_InsertImportExport.UseVisualStyleBackColor = False
        '
        '_cmb_fornitoreForImportExport
        '
        Me._cmb_fornitoreForImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_fornitoreForImportExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_fornitoreForImportExport.FormattingEnabled = True
        Me._cmb_fornitoreForImportExport.Location = New System.Drawing.Point(99, 20)
        Me._cmb_fornitoreForImportExport.Name = "_cmb_fornitoreForImportExport"
        Me._cmb_fornitoreForImportExport.Size = New System.Drawing.Size(362, 21)
        Me._cmb_fornitoreForImportExport.TabIndex = 263
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(15, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(79, 20)
        Me.Label24.TabIndex = 264
        Me.Label24.Text = "Fornitore :"
        '
        '_txtPLUS_percorsoImportExport
        '
        Me._txtPLUS_percorsoImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPLUS_percorsoImportExport.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_percorsoImportExport.Location = New System.Drawing.Point(99, 100)
        Me._txtPLUS_percorsoImportExport.Name = "_txtPLUS_percorsoImportExport"
        Me._txtPLUS_percorsoImportExport.Size = New System.Drawing.Size(361, 20)
        Me._txtPLUS_percorsoImportExport.TabIndex = 353
        Me._txtPLUS_percorsoImportExport.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_percorsoImportExport.BELNEZA_caratteriConsentiti = "T"c
        Me._txtPLUS_percorsoImportExport.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_percorsoImportExport.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_percorsoImportExport.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPLUS_percorsoImportExport.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_percorsoImportExport.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_percorsoImportExport.BELNEZA_Segno = False
        '
        '_txtPLUS_nomeFileImportExport
        '
        Me._txtPLUS_nomeFileImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPLUS_nomeFileImportExport.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_nomeFileImportExport.Location = New System.Drawing.Point(99, 74)
        Me._txtPLUS_nomeFileImportExport.Name = "_txtPLUS_nomeFileImportExport"
        Me._txtPLUS_nomeFileImportExport.Size = New System.Drawing.Size(244, 20)
        Me._txtPLUS_nomeFileImportExport.TabIndex = 352
        Me._txtPLUS_nomeFileImportExport.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_nomeFileImportExport.BELNEZA_caratteriConsentiti = "T"c
        Me._txtPLUS_nomeFileImportExport.BELNEZA_consentiZeroIniziale = False
        Me._txtPLUS_nomeFileImportExport.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_nomeFileImportExport.BELNEZA_limiteImmissioneCaratteriTotali = 255
        Me._txtPLUS_nomeFileImportExport.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtPLUS_nomeFileImportExport.BELNEZA_RossoSeNegativo = False
        Me._txtPLUS_nomeFileImportExport.BELNEZA_Segno = False
        '
        'A191_New_Ordini_Operazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(510, 658)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me._bn_esci)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Operazioni Su Ordini"
        CType(Me._dgv_listaNumeri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        CType(Me._dgvListaPostazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaCategorie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me._dgv_export, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_import, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
