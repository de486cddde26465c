<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A216_Ade_Impostazioni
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bnSalva = New System.Windows.Forms.Button
        Me._bnEsci = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me._chkCodProdottoOnDescrizioneEnabled = New System.Windows.Forms.CheckBox
        Me._txtXMLCodiceTipo = New System.Windows.Forms.TextBox
        Me._chkCodProdottoEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._txtUriSchemaDs = New System.Windows.Forms.TextBox
        Me._txtSchemaDs = New System.Windows.Forms.TextBox
        Me._chkAddSchemaDs = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me._txtUriSchemaXsi = New System.Windows.Forms.TextBox
        Me._txtSchemaXsi = New System.Windows.Forms.TextBox
        Me._chkIndentaFileXML = New System.Windows.Forms.CheckBox
        Me._chkAddSchemaXsi = New System.Windows.Forms.CheckBox
        Me._chkGeneraFileXML = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._chkAde_stop = New System.Windows.Forms.CheckBox
        Me._chkAdeForzaPiva = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me._chk_ForzaTipologiaPagamento = New System.Windows.Forms.CheckBox
        Me._chkGeneraFilePDF = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._chkRichiediEsitiTramiteID = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me._txtUriHosting = New Retail.textBoxCustomPlus(Me.components)
        Me._txtHHritardoInvio = New Retail.textBoxCustomPlus(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me._txtTiming = New Retail.textBoxCustomPlus(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._cmbTimingInvio = New System.Windows.Forms.ComboBox
        Me._cmbTipoServizio = New System.Windows.Forms.ComboBox
        Me._BnArresta = New System.Windows.Forms.Button
        Me._bnAvvia = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me._txtOutOfRangeHH = New Retail.textBoxCustomPlus(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._dgwListaPostazioni = New System.Windows.Forms.DataGridView
        Me._txtGGResponseSdIPrivati = New Retail.textBoxCustomPlus(Me.components)
        Me._txtGGResponseSdIPA = New Retail.textBoxCustomPlus(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.TextBoxCustomPlus2 = New Retail.textBoxCustomPlus(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me._dgwListaPostazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnSalva
        '
        Me._bnSalva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSalva.ForeColor = System.Drawing.Color.Yellow
        Me._bnSalva.Location = New System.Drawing.Point(370, 550)
        Me._bnSalva.Name = "_bnSalva"
        Me._bnSalva.Size = New System.Drawing.Size(121, 49)
        Me._bnSalva.TabIndex = 327
        Me._bnSalva.Text = "SALVA "
        Me._bnSalva.UseVisualStyleBackColor = False
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(12, 550)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(121, 49)
        Me._bnEsci.TabIndex = 328
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(479, 532)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(471, 506)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generali"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me._chkCodProdottoOnDescrizioneEnabled)
        Me.GroupBox5.Controls.Add(Me._txtXMLCodiceTipo)
        Me.GroupBox5.Controls.Add(Me._chkCodProdottoEnabled)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(6, 403)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(462, 97)
        Me.GroupBox5.TabIndex = 330
        Me.GroupBox5.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(251, 30)
        Me.Label20.TabIndex = 397
        Me.Label20.Text = "Tipologia codice Prodotto per vendita articoli " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "diversi da vendita carbura" & _
            "nti e olii da gas"
        '
        '_chkCodProdottoOnDescrizioneEnabled
        '
        Me._chkCodProdottoOnDescrizioneEnabled.AutoSize = True
        Me._chkCodProdottoOnDescrizioneEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCodProdottoOnDescrizioneEnabled.ForeColor = System.Drawing.Color.White
        Me._chkCodProdottoOnDescrizioneEnabled.Location = New System.Drawing.Point(253, 15)
        Me._chkCodProdottoOnDescrizioneEnabled.Name = "_chkCodProdottoOnDescrizioneEnabled"
        Me._chkCodProdottoOnDescrizioneEnabled.Size = New System.Drawing.Size(200, 34)
        Me._chkCodProdottoOnDescrizioneEnabled.TabIndex = 398
        Me._chkCodProdottoOnDescrizioneEnabled.Text = "Inserisci Codice Prodotto " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su campo Descrizione File XML"
        Me._chkCodProdottoOnDescrizioneEnabled.UseVisualStyleBackColor = True
        '
        '_txtXMLCodiceTipo
        '
        Me._txtXMLCodiceTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtXMLCodiceTipo.Location = New System.Drawing.Point(276, 61)
        Me._txtXMLCodiceTipo.MaxLength = 35
        Me._txtXMLCodiceTipo.Name = "_txtXMLCodiceTipo"
        Me._txtXMLCodiceTipo.Size = New System.Drawing.Size(177, 21)
        Me._txtXMLCodiceTipo.TabIndex = 397
        '
        '_chkCodProdottoEnabled
        '
        Me._chkCodProdottoEnabled.AutoSize = True
        Me._chkCodProdottoEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCodProdottoEnabled.ForeColor = System.Drawing.Color.White
        Me._chkCodProdottoEnabled.Location = New System.Drawing.Point(14, 15)
        Me._chkCodProdottoEnabled.Name = "_chkCodProdottoEnabled"
        Me._chkCodProdottoEnabled.Size = New System.Drawing.Size(164, 34)
        Me._chkCodProdottoEnabled.TabIndex = 328
        Me._chkCodProdottoEnabled.Text = "Inserisci Codice Prodotto " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su File XML"
        Me._chkCodProdottoEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me._txtUriSchemaDs)
        Me.GroupBox6.Controls.Add(Me._txtSchemaDs)
        Me.GroupBox6.Controls.Add(Me._chkAddSchemaDs)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me._txtUriSchemaXsi)
        Me.GroupBox6.Controls.Add(Me._txtSchemaXsi)
        Me.GroupBox6.Controls.Add(Me._chkIndentaFileXML)
        Me.GroupBox6.Controls.Add(Me._chkAddSchemaXsi)
        Me.GroupBox6.Controls.Add(Me._chkGeneraFileXML)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(6, 154)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(462, 243)
        Me.GroupBox6.TabIndex = 327
        Me.GroupBox6.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(163, 206)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 15)
        Me.Label11.TabIndex = 336
        Me.Label11.Text = "Uri Ds Schema"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(163, 176)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 15)
        Me.Label12.TabIndex = 332
        Me.Label12.Text = "Prefix Ds Schema"
        '
        '_txtUriSchemaDs
        '
        Me._txtUriSchemaDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUriSchemaDs.Location = New System.Drawing.Point(276, 205)
        Me._txtUriSchemaDs.Name = "_txtUriSchemaDs"
        Me._txtUriSchemaDs.Size = New System.Drawing.Size(177, 21)
        Me._txtUriSchemaDs.TabIndex = 335
        '
        '_txtSchemaDs
        '
        Me._txtSchemaDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSchemaDs.Location = New System.Drawing.Point(276, 175)
        Me._txtSchemaDs.Name = "_txtSchemaDs"
        Me._txtSchemaDs.Size = New System.Drawing.Size(63, 21)
        Me._txtSchemaDs.TabIndex = 333
        '
        '_chkAddSchemaDs
        '
        Me._chkAddSchemaDs.AutoSize = True
        Me._chkAddSchemaDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAddSchemaDs.ForeColor = System.Drawing.Color.White
        Me._chkAddSchemaDs.Location = New System.Drawing.Point(14, 189)
        Me._chkAddSchemaDs.Name = "_chkAddSchemaDs"
        Me._chkAddSchemaDs.Size = New System.Drawing.Size(141, 19)
        Me._chkAddSchemaDs.TabIndex = 334
        Me._chkAddSchemaDs.Text = "Aggiungi Schema Ds"
        Me._chkAddSchemaDs.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(163, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 15)
        Me.Label13.TabIndex = 331
        Me.Label13.Text = "Uri Xsi Schema"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(163, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 15)
        Me.Label14.TabIndex = 325
        Me.Label14.Text = "Prefix Xsi Schema"
        '
        '_txtUriSchemaXsi
        '
        Me._txtUriSchemaXsi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUriSchemaXsi.Location = New System.Drawing.Point(276, 130)
        Me._txtUriSchemaXsi.Name = "_txtUriSchemaXsi"
        Me._txtUriSchemaXsi.Size = New System.Drawing.Size(177, 21)
        Me._txtUriSchemaXsi.TabIndex = 330
        '
        '_txtSchemaXsi
        '
        Me._txtSchemaXsi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSchemaXsi.Location = New System.Drawing.Point(276, 99)
        Me._txtSchemaXsi.Name = "_txtSchemaXsi"
        Me._txtSchemaXsi.Size = New System.Drawing.Size(63, 21)
        Me._txtSchemaXsi.TabIndex = 327
        '
        '_chkIndentaFileXML
        '
        Me._chkIndentaFileXML.AutoSize = True
        Me._chkIndentaFileXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndentaFileXML.ForeColor = System.Drawing.Color.White
        Me._chkIndentaFileXML.Location = New System.Drawing.Point(14, 54)
        Me._chkIndentaFileXML.Name = "_chkIndentaFileXML"
        Me._chkIndentaFileXML.Size = New System.Drawing.Size(178, 19)
        Me._chkIndentaFileXML.TabIndex = 329
        Me._chkIndentaFileXML.Text = "Struttura File XML Indentato"
        Me._chkIndentaFileXML.UseVisualStyleBackColor = True
        '
        '_chkAddSchemaXsi
        '
        Me._chkAddSchemaXsi.AutoSize = True
        Me._chkAddSchemaXsi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAddSchemaXsi.ForeColor = System.Drawing.Color.White
        Me._chkAddSchemaXsi.Location = New System.Drawing.Point(14, 117)
        Me._chkAddSchemaXsi.Name = "_chkAddSchemaXsi"
        Me._chkAddSchemaXsi.Size = New System.Drawing.Size(145, 19)
        Me._chkAddSchemaXsi.TabIndex = 328
        Me._chkAddSchemaXsi.Text = "Aggiungi Schema XSi"
        Me._chkAddSchemaXsi.UseVisualStyleBackColor = True
        '
        '_chkGeneraFileXML
        '
        Me._chkGeneraFileXML.AutoSize = True
        Me._chkGeneraFileXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkGeneraFileXML.ForeColor = System.Drawing.Color.White
        Me._chkGeneraFileXML.Location = New System.Drawing.Point(14, 17)
        Me._chkGeneraFileXML.Name = "_chkGeneraFileXML"
        Me._chkGeneraFileXML.Size = New System.Drawing.Size(189, 19)
        Me._chkGeneraFileXML.TabIndex = 327
        Me._chkGeneraFileXML.Text = "Genera Fisicamente File XML"
        Me._chkGeneraFileXML.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._chkAde_stop)
        Me.GroupBox4.Controls.Add(Me._chkAdeForzaPiva)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(462, 87)
        Me.GroupBox4.TabIndex = 326
        Me.GroupBox4.TabStop = False
        '
        '_chkAde_stop
        '
        Me._chkAde_stop.AutoSize = True
        Me._chkAde_stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAde_stop.ForeColor = System.Drawing.Color.White
        Me._chkAde_stop.Location = New System.Drawing.Point(14, 24)
        Me._chkAde_stop.Name = "_chkAde_stop"
        Me._chkAde_stop.Size = New System.Drawing.Size(275, 19)
        Me._chkAde_stop.TabIndex = 317
        Me._chkAde_stop.Text = "Blocca generazione dei Documenti Elettronici"
        Me._chkAde_stop.UseVisualStyleBackColor = True
        '
        '_chkAdeForzaPiva
        '
        Me._chkAdeForzaPiva.AutoSize = True
        Me._chkAdeForzaPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAdeForzaPiva.ForeColor = System.Drawing.Color.White
        Me._chkAdeForzaPiva.Location = New System.Drawing.Point(14, 50)
        Me._chkAdeForzaPiva.Name = "_chkAdeForzaPiva"
        Me._chkAdeForzaPiva.Size = New System.Drawing.Size(441, 19)
        Me._chkAdeForzaPiva.TabIndex = 326
        Me._chkAdeForzaPiva.Text = "Forza Controllo P.Iva nei codici Esercente/Cessionario in caso di Paese Italia"
        Me._chkAdeForzaPiva.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._chk_ForzaTipologiaPagamento)
        Me.GroupBox3.Controls.Add(Me._chkGeneraFilePDF)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(6, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(462, 49)
        Me.GroupBox3.TabIndex = 326
        Me.GroupBox3.TabStop = False
        '
        '_chk_ForzaTipologiaPagamento
        '
        Me._chk_ForzaTipologiaPagamento.AutoSize = True
        Me._chk_ForzaTipologiaPagamento.Checked = True
        Me._chk_ForzaTipologiaPagamento.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_ForzaTipologiaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_ForzaTipologiaPagamento.ForeColor = System.Drawing.Color.White
        Me._chk_ForzaTipologiaPagamento.Location = New System.Drawing.Point(207, 19)
        Me._chk_ForzaTipologiaPagamento.Name = "_chk_ForzaTipologiaPagamento"
        Me._chk_ForzaTipologiaPagamento.Size = New System.Drawing.Size(246, 19)
        Me._chk_ForzaTipologiaPagamento.TabIndex = 329
        Me._chk_ForzaTipologiaPagamento.Text = "Forza Tipologia Pagamento su File XML"
        Me._chk_ForzaTipologiaPagamento.UseVisualStyleBackColor = True
        Me._chk_ForzaTipologiaPagamento.Visible = False
        '
        '_chkGeneraFilePDF
        '
        Me._chkGeneraFilePDF.AutoSize = True
        Me._chkGeneraFilePDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkGeneraFilePDF.ForeColor = System.Drawing.Color.White
        Me._chkGeneraFilePDF.Location = New System.Drawing.Point(14, 19)
        Me._chkGeneraFilePDF.Name = "_chkGeneraFilePDF"
        Me._chkGeneraFilePDF.Size = New System.Drawing.Size(187, 19)
        Me._chkGeneraFilePDF.TabIndex = 328
        Me._chkGeneraFilePDF.Text = "Genera Fisicamente File PDF"
        Me._chkGeneraFilePDF.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(471, 506)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Invio Automatico"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._chkRichiediEsitiTramiteID)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me._txtUriHosting)
        Me.GroupBox2.Controls.Add(Me._txtHHritardoInvio)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me._txtTiming)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me._cmbTimingInvio)
        Me.GroupBox2.Controls.Add(Me._cmbTipoServizio)
        Me.GroupBox2.Controls.Add(Me._BnArresta)
        Me.GroupBox2.Controls.Add(Me._bnAvvia)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(463, 497)
        Me.GroupBox2.TabIndex = 326
        Me.GroupBox2.TabStop = False
        '
        '_chkRichiediEsitiTramiteID
        '
        Me._chkRichiediEsitiTramiteID.AutoSize = True
        Me._chkRichiediEsitiTramiteID.Location = New System.Drawing.Point(320, 210)
        Me._chkRichiediEsitiTramiteID.Name = "_chkRichiediEsitiTramiteID"
        Me._chkRichiediEsitiTramiteID.Size = New System.Drawing.Size(140, 30)
        Me._chkRichiediEsitiTramiteID.TabIndex = 402
        Me._chkRichiediEsitiTramiteID.Text = "Richiedi esiti documenti " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tramite id Documento "
        Me._chkRichiediEsitiTramiteID.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(14, 192)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(180, 15)
        Me.Label19.TabIndex = 401
        Me.Label19.Text = "Indirizzo Web Cruscotto Hosting"
        '
        '_txtUriHosting
        '
        Me._txtUriHosting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUriHosting.ForeColor = System.Drawing.Color.Black
        Me._txtUriHosting.Location = New System.Drawing.Point(15, 213)
        Me._txtUriHosting.Name = "_txtUriHosting"
        Me._txtUriHosting.Size = New System.Drawing.Size(296, 22)
        Me._txtUriHosting.TabIndex = 400
        Me._txtUriHosting.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtUriHosting.BELNEZA_caratteriConsentiti = "T"c
        Me._txtUriHosting.BELNEZA_consentiZeroIniziale = True
        Me._txtUriHosting.BELNEZA_ConvalidaTestoEditato = False
        Me._txtUriHosting.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtUriHosting.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtUriHosting.BELNEZA_RossoSeNegativo = True
        Me._txtUriHosting.BELNEZA_Segno = False
        '
        '_txtHHritardoInvio
        '
        Me._txtHHritardoInvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtHHritardoInvio.ForeColor = System.Drawing.Color.Black
        Me._txtHHritardoInvio.Location = New System.Drawing.Point(129, 144)
        Me._txtHHritardoInvio.Name = "_txtHHritardoInvio"
        Me._txtHHritardoInvio.Size = New System.Drawing.Size(59, 22)
        Me._txtHHritardoInvio.TabIndex = 399
        Me._txtHHritardoInvio.Text = "0"
        Me._txtHHritardoInvio.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtHHritardoInvio.BELNEZA_caratteriConsentiti = "I"c
        Me._txtHHritardoInvio.BELNEZA_consentiZeroIniziale = True
        Me._txtHHritardoInvio.BELNEZA_ConvalidaTestoEditato = False
        Me._txtHHritardoInvio.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtHHritardoInvio.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtHHritardoInvio.BELNEZA_RossoSeNegativo = True
        Me._txtHHritardoInvio.BELNEZA_Segno = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(200, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 15)
        Me.Label3.TabIndex = 398
        Me.Label3.Text = "ore dalla generazione"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(12, 147)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 15)
        Me.Label22.TabIndex = 397
        Me.Label22.Text = "Invia File Xml dopo"
        '
        '_txtTiming
        '
        Me._txtTiming.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTiming.ForeColor = System.Drawing.Color.Black
        Me._txtTiming.Location = New System.Drawing.Point(376, 96)
        Me._txtTiming.Name = "_txtTiming"
        Me._txtTiming.Size = New System.Drawing.Size(71, 22)
        Me._txtTiming.TabIndex = 395
        Me._txtTiming.Text = "0"
        Me._txtTiming.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtTiming.BELNEZA_caratteriConsentiti = "I"c
        Me._txtTiming.BELNEZA_consentiZeroIniziale = True
        Me._txtTiming.BELNEZA_ConvalidaTestoEditato = False
        Me._txtTiming.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtTiming.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtTiming.BELNEZA_RossoSeNegativo = True
        Me._txtTiming.BELNEZA_Segno = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 394
        Me.Label4.Text = "Timing Invii"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 15)
        Me.Label2.TabIndex = 393
        Me.Label2.Text = "Tipologia Servizio Esterno"
        '
        '_cmbTimingInvio
        '
        Me._cmbTimingInvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTimingInvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbTimingInvio.FormattingEnabled = True
        Me._cmbTimingInvio.Location = New System.Drawing.Point(15, 94)
        Me._cmbTimingInvio.Name = "_cmbTimingInvio"
        Me._cmbTimingInvio.Size = New System.Drawing.Size(312, 24)
        Me._cmbTimingInvio.TabIndex = 390
        '
        '_cmbTipoServizio
        '
        Me._cmbTipoServizio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipoServizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbTipoServizio.FormattingEnabled = True
        Me._cmbTipoServizio.Location = New System.Drawing.Point(15, 38)
        Me._cmbTipoServizio.Name = "_cmbTipoServizio"
        Me._cmbTipoServizio.Size = New System.Drawing.Size(312, 24)
        Me._cmbTipoServizio.TabIndex = 389
        '
        '_BnArresta
        '
        Me._BnArresta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._BnArresta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BnArresta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._BnArresta.Location = New System.Drawing.Point(261, 369)
        Me._BnArresta.Name = "_BnArresta"
        Me._BnArresta.Size = New System.Drawing.Size(186, 109)
        Me._BnArresta.TabIndex = 327
        Me._BnArresta.Text = "ARRESTA SERVIZIO"
        Me._BnArresta.UseVisualStyleBackColor = False
        '
        '_bnAvvia
        '
        Me._bnAvvia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAvvia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAvvia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnAvvia.Location = New System.Drawing.Point(15, 369)
        Me._bnAvvia.Name = "_bnAvvia"
        Me._bnAvvia.Size = New System.Drawing.Size(195, 109)
        Me._bnAvvia.TabIndex = 328
        Me._bnAvvia.Text = "AVVIA SERVIZIO"
        Me._bnAvvia.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage3.Controls.Add(Me._txtOutOfRangeHH)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me._dgwListaPostazioni)
        Me.TabPage3.Controls.Add(Me._txtGGResponseSdIPrivati)
        Me.TabPage3.Controls.Add(Me._txtGGResponseSdIPA)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(471, 506)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Notifiche"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        '_txtOutOfRangeHH
        '
        Me._txtOutOfRangeHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOutOfRangeHH.ForeColor = System.Drawing.Color.Black
        Me._txtOutOfRangeHH.Location = New System.Drawing.Point(183, 62)
        Me._txtOutOfRangeHH.Name = "_txtOutOfRangeHH"
        Me._txtOutOfRangeHH.Size = New System.Drawing.Size(59, 22)
        Me._txtOutOfRangeHH.TabIndex = 402
        Me._txtOutOfRangeHH.Text = "0"
        Me._txtOutOfRangeHH.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtOutOfRangeHH.BELNEZA_caratteriConsentiti = "I"c
        Me._txtOutOfRangeHH.BELNEZA_consentiZeroIniziale = True
        Me._txtOutOfRangeHH.BELNEZA_ConvalidaTestoEditato = False
        Me._txtOutOfRangeHH.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtOutOfRangeHH.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtOutOfRangeHH.BELNEZA_RossoSeNegativo = True
        Me._txtOutOfRangeHH.BELNEZA_Segno = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(254, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 15)
        Me.Label5.TabIndex = 401
        Me.Label5.Text = "ore dalla generazione"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(6, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(154, 15)
        Me.Label18.TabIndex = 400
        Me.Label18.Text = "Verifica Invio File Xml dopo"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(6, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 15)
        Me.Label17.TabIndex = 395
        Me.Label17.Text = "Giorni di risposta SdI P.A."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 15)
        Me.Label9.TabIndex = 393
        Me.Label9.Text = "Giorni di risposta SdI Privati"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(6, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 15)
        Me.Label8.TabIndex = 326
        Me.Label8.Text = "Lista postazioni abilitate agli avvisi "
        '
        '_dgwListaPostazioni
        '
        Me._dgwListaPostazioni.AllowUserToAddRows = False
        Me._dgwListaPostazioni.AllowUserToDeleteRows = False
        Me._dgwListaPostazioni.AllowUserToOrderColumns = True
        Me._dgwListaPostazioni.AllowUserToResizeRows = False
        Me._dgwListaPostazioni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgwListaPostazioni.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me._dgwListaPostazioni.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgwListaPostazioni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgwListaPostazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgwListaPostazioni.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgwListaPostazioni.GridColor = System.Drawing.Color.Gray
        Me._dgwListaPostazioni.Location = New System.Drawing.Point(9, 143)
        Me._dgwListaPostazioni.MultiSelect = False
        Me._dgwListaPostazioni.Name = "_dgwListaPostazioni"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgwListaPostazioni.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me._dgwListaPostazioni.RowHeadersVisible = False
        Me._dgwListaPostazioni.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgwListaPostazioni.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgwListaPostazioni.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgwListaPostazioni.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me._dgwListaPostazioni.RowTemplate.Height = 30
        Me._dgwListaPostazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgwListaPostazioni.Size = New System.Drawing.Size(445, 341)
        Me._dgwListaPostazioni.TabIndex = 325
        '
        '_txtGGResponseSdIPrivati
        '
        Me._txtGGResponseSdIPrivati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGGResponseSdIPrivati.ForeColor = System.Drawing.Color.Black
        Me._txtGGResponseSdIPrivati.Location = New System.Drawing.Point(183, 34)
        Me._txtGGResponseSdIPrivati.Name = "_txtGGResponseSdIPrivati"
        Me._txtGGResponseSdIPrivati.Size = New System.Drawing.Size(59, 22)
        Me._txtGGResponseSdIPrivati.TabIndex = 398
        Me._txtGGResponseSdIPrivati.Text = "0"
        Me._txtGGResponseSdIPrivati.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtGGResponseSdIPrivati.BELNEZA_caratteriConsentiti = "I"c
        Me._txtGGResponseSdIPrivati.BELNEZA_consentiZeroIniziale = True
        Me._txtGGResponseSdIPrivati.BELNEZA_ConvalidaTestoEditato = False
        Me._txtGGResponseSdIPrivati.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtGGResponseSdIPrivati.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtGGResponseSdIPrivati.BELNEZA_RossoSeNegativo = True
        Me._txtGGResponseSdIPrivati.BELNEZA_Segno = False
        '
        '_txtGGResponseSdIPA
        '
        Me._txtGGResponseSdIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGGResponseSdIPA.ForeColor = System.Drawing.Color.Black
        Me._txtGGResponseSdIPA.Location = New System.Drawing.Point(183, 6)
        Me._txtGGResponseSdIPA.Name = "_txtGGResponseSdIPA"
        Me._txtGGResponseSdIPA.Size = New System.Drawing.Size(59, 22)
        Me._txtGGResponseSdIPA.TabIndex = 397
        Me._txtGGResponseSdIPA.Text = "0"
        Me._txtGGResponseSdIPA.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtGGResponseSdIPA.BELNEZA_caratteriConsentiti = "I"c
        Me._txtGGResponseSdIPA.BELNEZA_consentiZeroIniziale = True
        Me._txtGGResponseSdIPA.BELNEZA_ConvalidaTestoEditato = False
        Me._txtGGResponseSdIPA.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtGGResponseSdIPA.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtGGResponseSdIPA.BELNEZA_RossoSeNegativo = True
        Me._txtGGResponseSdIPA.BELNEZA_Segno = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(436, 56)
        Me.GroupBox1.TabIndex = 325
        Me.GroupBox1.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(14, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(280, 17)
        Me.CheckBox1.TabIndex = 324
        Me.CheckBox1.Text = "Abilita Servizio Esterno per Invio Documenti Elettronici"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(36, 225)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(125, 17)
        Me.RadioButton1.TabIndex = 319
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Invio Tramite Hosting"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(58, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 322
        Me.Label1.Text = "Giorni di risposta SdI"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.GreenYellow
        Me.RadioButton2.Location = New System.Drawing.Point(190, 267)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(110, 17)
        Me.RadioButton2.TabIndex = 320
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Invio Tramite PEC"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(159, 46)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(97, 24)
        Me.ComboBox2.TabIndex = 394
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 15)
        Me.Label6.TabIndex = 393
        Me.Label6.Text = "Giorni di risposta SdI"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(228, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 15)
        Me.Label7.TabIndex = 360
        Me.Label7.Text = "ore"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(159, 15)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(63, 21)
        Me.TextBox3.TabIndex = 359
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(6, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(147, 15)
        Me.Label15.TabIndex = 358
        Me.Label15.Text = "Visualizza Notifiche dopo "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(6, 99)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(196, 15)
        Me.Label16.TabIndex = 326
        Me.Label16.Text = "Lista postazioni abilitate agli avvisi "
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.GridColor = System.Drawing.Color.Gray
        Me.DataGridView2.Location = New System.Drawing.Point(9, 128)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridView2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView2.RowTemplate.Height = 30
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(438, 277)
        Me.DataGridView2.TabIndex = 325
        '
        'TextBoxCustomPlus2
        '
        Me.TextBoxCustomPlus2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBoxCustomPlus2.Enabled = False
        Me.TextBoxCustomPlus2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCustomPlus2.Location = New System.Drawing.Point(167, 302)
        Me.TextBoxCustomPlus2.Multiline = True
        Me.TextBoxCustomPlus2.Name = "TextBoxCustomPlus2"
        Me.TextBoxCustomPlus2.Size = New System.Drawing.Size(71, 19)
        Me.TextBoxCustomPlus2.TabIndex = 1
        Me.TextBoxCustomPlus2.BELNEZA_AllineaTestoEditatoaDX = False
        Me.TextBoxCustomPlus2.BELNEZA_caratteriConsentiti = "I"c
        Me.TextBoxCustomPlus2.BELNEZA_consentiZeroIniziale = False
        Me.TextBoxCustomPlus2.BELNEZA_ConvalidaTestoEditato = False
        Me.TextBoxCustomPlus2.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.TextBoxCustomPlus2.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.TextBoxCustomPlus2.BELNEZA_RossoSeNegativo = True
        Me.TextBoxCustomPlus2.BELNEZA_Segno = False
        '
        'A216_Ade_Impostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(500, 606)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me._bnSalva)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A216_Ade_Impostazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Settaggi Documenti Elettronici"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me._dgwListaPostazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnSalva As System.Windows.Forms.Button
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _txtUriSchemaDs As System.Windows.Forms.TextBox
    Friend WithEvents _txtSchemaDs As System.Windows.Forms.TextBox
    Friend WithEvents _chkAddSchemaDs As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _txtUriSchemaXsi As System.Windows.Forms.TextBox
    Friend WithEvents _txtSchemaXsi As System.Windows.Forms.TextBox
    Friend WithEvents _chkIndentaFileXML As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAddSchemaXsi As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGeneraFileXML As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkAde_stop As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAdeForzaPiva As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _dgwListaPostazioni As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxCustomPlus2 As Retail.textBoxCustomPlus
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _cmbTimingInvio As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbTipoServizio As System.Windows.Forms.ComboBox
    Friend WithEvents _BnArresta As System.Windows.Forms.Button
    Friend WithEvents _bnAvvia As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents _txtTiming As Retail.textBoxCustomPlus
    Friend WithEvents _txtGGResponseSdIPrivati As Retail.textBoxCustomPlus
    Friend WithEvents _txtGGResponseSdIPA As Retail.textBoxCustomPlus
    Friend WithEvents _txtHHritardoInvio As Retail.textBoxCustomPlus
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents _txtOutOfRangeHH As Retail.textBoxCustomPlus
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkGeneraFilePDF As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents _txtUriHosting As Retail.textBoxCustomPlus
    Friend WithEvents _chk_ForzaTipologiaPagamento As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkCodProdottoEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents _txtXMLCodiceTipo As System.Windows.Forms.TextBox
    Friend WithEvents _chkCodProdottoOnDescrizioneEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents _chkRichiediEsitiTramiteID As System.Windows.Forms.CheckBox
End Class
