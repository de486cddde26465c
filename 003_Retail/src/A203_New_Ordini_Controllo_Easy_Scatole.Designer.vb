<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A203_New_Ordini_Controllo_Easy_Scatole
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._txt_qtaConf = New Retail.textBoxCustomPlus(Me.components)
        Me._dgw_Articoli_Passati = New System.Windows.Forms.DataGridView()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._cmb_contenitori = New System.Windows.Forms.ComboBox()
        Me._txt_art = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_conf = New Retail.textBoxCustomPlus(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._dgw_Conf_Passate = New System.Windows.Forms.DataGridView()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txt_codicescatola = New Retail.textBoxCustomPlus(Me.components)
        Me._bnInserisci = New System.Windows.Forms.Button()
        Me._txt_qtArt = New Retail.textBoxCustomPlus(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me._bn_Ripulisci = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me._dgw_Articoli_Passati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgw_Conf_Passate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(181, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 275
        Me.Label4.Text = "Codice Contenitore"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(95, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 274
        Me.Label3.Text = "Conf. Contenute"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txt_qtaConf
        '
        Me._txt_qtaConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_qtaConf.ForeColor = System.Drawing.Color.Black
        Me._txt_qtaConf.Location = New System.Drawing.Point(96, 26)
        Me._txt_qtaConf.Name = "_txt_qtaConf"
        Me._txt_qtaConf.Size = New System.Drawing.Size(81, 22)
        Me._txt_qtaConf.TabIndex = 1
        Me._txt_qtaConf.Text = "0"
        Me._txt_qtaConf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txt_qtaConf.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_qtaConf.BELNEZA_caratteriConsentiti = Global.Retail.TA_textBox_caratteriConsentiti.Decimale
        Me._txt_qtaConf.BELNEZA_consentiZeroIniziale = True
        Me._txt_qtaConf.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_qtaConf.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_qtaConf.BELNEZA_limiteImmissionePosizioniDecimali = CType(9, Short)
        Me._txt_qtaConf.BELNEZA_RossoSeNegativo = True
        Me._txt_qtaConf.BELNEZA_Segno = True
        '
        '_dgw_Articoli_Passati
        '
        Me._dgw_Articoli_Passati.AllowUserToAddRows = False
        Me._dgw_Articoli_Passati.AllowUserToDeleteRows = False
        Me._dgw_Articoli_Passati.AllowUserToResizeColumns = False
        Me._dgw_Articoli_Passati.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_Articoli_Passati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgw_Articoli_Passati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgw_Articoli_Passati.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgw_Articoli_Passati.Location = New System.Drawing.Point(473, 196)
        Me._dgw_Articoli_Passati.MultiSelect = False
        Me._dgw_Articoli_Passati.Name = "_dgw_Articoli_Passati"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_Articoli_Passati.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgw_Articoli_Passati.RowTemplate.Height = 32
        Me._dgw_Articoli_Passati.Size = New System.Drawing.Size(459, 331)
        Me._dgw_Articoli_Passati.TabIndex = 11
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(850, 92)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(80, 38)
        Me._bnEsci.TabIndex = 7
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_cmb_contenitori
        '
        Me._cmb_contenitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_contenitori.FormattingEnabled = True
        Me._cmb_contenitori.ItemHeight = 24
        Me._cmb_contenitori.Location = New System.Drawing.Point(8, 76)
        Me._cmb_contenitori.MaxDropDownItems = 10
        Me._cmb_contenitori.Name = "_cmb_contenitori"
        Me._cmb_contenitori.Size = New System.Drawing.Size(371, 32)
        Me._cmb_contenitori.TabIndex = 5
        '
        '_txt_art
        '
        Me._txt_art.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_art.ForeColor = System.Drawing.Color.Black
        Me._txt_art.Location = New System.Drawing.Point(473, 168)
        Me._txt_art.Name = "_txt_art"
        Me._txt_art.ReadOnly = True
        Me._txt_art.Size = New System.Drawing.Size(126, 22)
        Me._txt_art.TabIndex = 9
        Me._txt_art.Text = "0"
        Me._txt_art.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txt_art.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_art.BELNEZA_caratteriConsentiti = Global.Retail.TA_textBox_caratteriConsentiti.Decimale
        Me._txt_art.BELNEZA_consentiZeroIniziale = True
        Me._txt_art.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_art.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_art.BELNEZA_limiteImmissionePosizioniDecimali = CType(9, Short)
        Me._txt_art.BELNEZA_RossoSeNegativo = True
        Me._txt_art.BELNEZA_Segno = True
        '
        '_txt_conf
        '
        Me._txt_conf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_conf.ForeColor = System.Drawing.Color.Black
        Me._txt_conf.Location = New System.Drawing.Point(8, 168)
        Me._txt_conf.Name = "_txt_conf"
        Me._txt_conf.ReadOnly = True
        Me._txt_conf.Size = New System.Drawing.Size(126, 22)
        Me._txt_conf.TabIndex = 8
        Me._txt_conf.Text = "0"
        Me._txt_conf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txt_conf.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_conf.BELNEZA_caratteriConsentiti = Global.Retail.TA_textBox_caratteriConsentiti.Decimale
        Me._txt_conf.BELNEZA_consentiZeroIniziale = True
        Me._txt_conf.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_conf.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_conf.BELNEZA_limiteImmissionePosizioniDecimali = CType(9, Short)
        Me._txt_conf.BELNEZA_RossoSeNegativo = True
        Me._txt_conf.BELNEZA_Segno = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(479, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 281
        Me.Label1.Text = "N°  Articoli PASSATI"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(21, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 282
        Me.Label2.Text = "N° Conf. PASSATE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_dgw_Conf_Passate
        '
        Me._dgw_Conf_Passate.AllowUserToAddRows = False
        Me._dgw_Conf_Passate.AllowUserToDeleteRows = False
        Me._dgw_Conf_Passate.AllowUserToResizeColumns = False
        Me._dgw_Conf_Passate.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_Conf_Passate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgw_Conf_Passate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgw_Conf_Passate.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgw_Conf_Passate.Location = New System.Drawing.Point(8, 196)
        Me._dgw_Conf_Passate.MultiSelect = False
        Me._dgw_Conf_Passate.Name = "_dgw_Conf_Passate"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_Conf_Passate.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgw_Conf_Passate.RowTemplate.Height = 32
        Me._dgw_Conf_Passate.Size = New System.Drawing.Size(459, 331)
        Me._dgw_Conf_Passate.TabIndex = 10
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(767, 92)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(80, 38)
        Me._bnElimina.TabIndex = 6
        Me._bnElimina.Text = "ELIMINA"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(7, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 13)
        Me.Label5.TabIndex = 285
        Me.Label5.Text = "Elenco Contenitori per l' Ordine"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txt_codicescatola
        '
        Me._txt_codicescatola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_codicescatola.ForeColor = System.Drawing.Color.Black
        Me._txt_codicescatola.Location = New System.Drawing.Point(180, 26)
        Me._txt_codicescatola.Name = "_txt_codicescatola"
        Me._txt_codicescatola.Size = New System.Drawing.Size(203, 22)
        Me._txt_codicescatola.TabIndex = 2
        Me._txt_codicescatola.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_codicescatola.BELNEZA_caratteriConsentiti = Global.Retail.TA_textBox_caratteriConsentiti.Tutti
        Me._txt_codicescatola.BELNEZA_consentiZeroIniziale = True
        Me._txt_codicescatola.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_codicescatola.BELNEZA_limiteImmissioneCaratteriTotali = CType(400, Short)
        Me._txt_codicescatola.BELNEZA_limiteImmissionePosizioniDecimali = CType(-1, Short)
        Me._txt_codicescatola.BELNEZA_RossoSeNegativo = True
        Me._txt_codicescatola.BELNEZA_Segno = True
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.Cursor = System.Windows.Forms.Cursors.Default
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(767, 38)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(80, 38)
        Me._bnInserisci.TabIndex = 3
        Me._bnInserisci.Text = "INSERISCI"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_txt_qtArt
        '
        Me._txt_qtArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_qtArt.ForeColor = System.Drawing.Color.Black
        Me._txt_qtArt.Location = New System.Drawing.Point(12, 26)
        Me._txt_qtArt.Name = "_txt_qtArt"
        Me._txt_qtArt.Size = New System.Drawing.Size(81, 22)
        Me._txt_qtArt.TabIndex = 0
        Me._txt_qtArt.Text = "0"
        Me._txt_qtArt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txt_qtArt.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_qtArt.BELNEZA_caratteriConsentiti = Global.Retail.TA_textBox_caratteriConsentiti.Decimale
        Me._txt_qtArt.BELNEZA_consentiZeroIniziale = True
        Me._txt_qtArt.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_qtArt.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_qtArt.BELNEZA_limiteImmissionePosizioniDecimali = CType(9, Short)
        Me._txt_qtArt.BELNEZA_RossoSeNegativo = True
        Me._txt_qtArt.BELNEZA_Segno = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 289
        Me.Label6.Text = "Art. Contenuti"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bn_Ripulisci
        '
        Me._bn_Ripulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Ripulisci.ForeColor = System.Drawing.Color.White
        Me._bn_Ripulisci.Location = New System.Drawing.Point(850, 38)
        Me._bn_Ripulisci.Name = "_bn_Ripulisci"
        Me._bn_Ripulisci.Size = New System.Drawing.Size(80, 38)
        Me._bn_Ripulisci.TabIndex = 4
        Me._bn_Ripulisci.Text = "RIPULISCI"
        Me._bn_Ripulisci.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 10)
        Me.GroupBox1.TabIndex = 291
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(767, 76)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(163, 10)
        Me.GroupBox2.TabIndex = 292
        Me.GroupBox2.TabStop = False
        '
        'A203_New_Ordini_Controllo_Easy_Scatole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(940, 542)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bn_Ripulisci)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me._txt_qtArt)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._txt_codicescatola)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._txt_art)
        Me.Controls.Add(Me._txt_conf)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._dgw_Conf_Passate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cmb_contenitori)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._txt_qtaConf)
        Me.Controls.Add(Me._dgw_Articoli_Passati)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A203_New_Ordini_Controllo_Easy_Scatole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgw_Articoli_Passati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgw_Conf_Passate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _txt_qtaConf As Retail.textBoxCustomPlus
    Friend WithEvents _dgw_Articoli_Passati As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _cmb_contenitori As System.Windows.Forms.ComboBox
    Friend WithEvents _txt_art As Retail.textBoxCustomPlus
    Friend WithEvents _txt_conf As Retail.textBoxCustomPlus
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _dgw_Conf_Passate As System.Windows.Forms.DataGridView
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txt_codicescatola As Retail.textBoxCustomPlus
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _txt_qtArt As Retail.textBoxCustomPlus
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _bn_Ripulisci As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
End Class
