<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A214_AdE_Pannello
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dgv_righe = New System.Windows.Forms.DataGridView()
        Me._cmbFiltri = New System.Windows.Forms.ComboBox()
        Me._bnGeneraXML = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._chkRigeneraSequenza = New System.Windows.Forms.CheckBox()
        Me._BnApriHosting = New System.Windows.Forms.Button()
        Me._bnSoloNotifiche = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me._dtp_OraDocDALLA = New System.Windows.Forms.DateTimePicker()
        Me._dtp_DataDocDALLA = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._dtp_OraDocALLA = New System.Windows.Forms.DateTimePicker()
        Me._dtp_DataDocALLA = New System.Windows.Forms.DateTimePicker()
        Me.TmrGraph = New System.Windows.Forms.Timer(Me.components)
        Me._gbSettaggi = New System.Windows.Forms.GroupBox()
        Me._bnSettaggi = New System.Windows.Forms.Button()
        Me.FE_pathDocumento = New Retail.textBoxCustomPlus(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me._chkVisualizzaAncheEliminati = New System.Windows.Forms.CheckBox()
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._gbSettaggi.SuspendLayout()
        Me.SuspendLayout()
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToOrderColumns = True
        Me._dgv_righe.AllowUserToResizeRows = False
        Me._dgv_righe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_righe.GridColor = System.Drawing.Color.Gray
        Me._dgv_righe.Location = New System.Drawing.Point(12, 90)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgv_righe.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me._dgv_righe.RowTemplate.Height = 30
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.Size = New System.Drawing.Size(988, 375)
        Me._dgv_righe.TabIndex = 246
        '
        '_cmbFiltri
        '
        Me._cmbFiltri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbFiltri.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbFiltri.FormattingEnabled = True
        Me._cmbFiltri.Location = New System.Drawing.Point(8, 24)
        Me._cmbFiltri.Name = "_cmbFiltri"
        Me._cmbFiltri.Size = New System.Drawing.Size(352, 28)
        Me._cmbFiltri.TabIndex = 249
        '
        '_bnGeneraXML
        '
        Me._bnGeneraXML.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGeneraXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGeneraXML.ForeColor = System.Drawing.Color.Cyan
        Me._bnGeneraXML.Location = New System.Drawing.Point(12, 17)
        Me._bnGeneraXML.Name = "_bnGeneraXML"
        Me._bnGeneraXML.Size = New System.Drawing.Size(216, 57)
        Me._bnGeneraXML.TabIndex = 312
        Me._bnGeneraXML.Text = "RIGENERA FILE XML"
        Me._bnGeneraXML.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me._chkRigeneraSequenza)
        Me.GroupBox7.Controls.Add(Me._BnApriHosting)
        Me.GroupBox7.Controls.Add(Me._bnSoloNotifiche)
        Me.GroupBox7.Controls.Add(Me.FE_pathDocumento)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me._bnGeneraXML)
        Me.GroupBox7.Controls.Add(Me._bnEsci)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(201, 482)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(799, 134)
        Me.GroupBox7.TabIndex = 313
        Me.GroupBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(234, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 37)
        Me.Label1.TabIndex = 320
        Me.Label1.Text = "Rigenera documenti in sequenza"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_chkRigeneraSequenza
        '
        Me._chkRigeneraSequenza.AutoSize = True
        Me._chkRigeneraSequenza.Location = New System.Drawing.Point(292, 60)
        Me._chkRigeneraSequenza.Name = "_chkRigeneraSequenza"
        Me._chkRigeneraSequenza.Size = New System.Drawing.Size(15, 14)
        Me._chkRigeneraSequenza.TabIndex = 319
        Me._chkRigeneraSequenza.UseVisualStyleBackColor = True
        '
        '_BnApriHosting
        '
        Me._BnApriHosting.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._BnApriHosting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BnApriHosting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._BnApriHosting.Location = New System.Drawing.Point(371, 17)
        Me._BnApriHosting.Name = "_BnApriHosting"
        Me._BnApriHosting.Size = New System.Drawing.Size(126, 103)
        Me._BnApriHosting.TabIndex = 318
        Me._BnApriHosting.Text = "APRI CRUSCOTTO WEB HOSTING"
        Me._BnApriHosting.UseVisualStyleBackColor = False
        '
        '_bnSoloNotifiche
        '
        Me._bnSoloNotifiche.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSoloNotifiche.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSoloNotifiche.ForeColor = System.Drawing.Color.White
        Me._bnSoloNotifiche.Location = New System.Drawing.Point(503, 17)
        Me._bnSoloNotifiche.Name = "_bnSoloNotifiche"
        Me._bnSoloNotifiche.Size = New System.Drawing.Size(126, 103)
        Me._bnSoloNotifiche.TabIndex = 315
        Me._bnSoloNotifiche.Text = "Vedi solo Documenti non Consegnati"
        Me._bnSoloNotifiche.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(12, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 18)
        Me.Label3.TabIndex = 314
        Me.Label3.Text = "Cartella Destinazione File Xml"
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(663, 17)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(126, 103)
        Me._bnEsci.TabIndex = 251
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(12, 466)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(988, 10)
        Me.GroupBox8.TabIndex = 306
        Me.GroupBox8.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox4.Controls.Add(Me._dtp_OraDocDALLA)
        Me.GroupBox4.Controls.Add(Me._dtp_DataDocDALLA)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(234, 64)
        Me.GroupBox4.TabIndex = 314
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Visualizza dalla data:"
        '
        '_dtp_OraDocDALLA
        '
        Me._dtp_OraDocDALLA.CustomFormat = " HH:mm "
        Me._dtp_OraDocDALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_OraDocDALLA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraDocDALLA.Location = New System.Drawing.Point(139, 24)
        Me._dtp_OraDocDALLA.Name = "_dtp_OraDocDALLA"
        Me._dtp_OraDocDALLA.ShowUpDown = True
        Me._dtp_OraDocDALLA.Size = New System.Drawing.Size(87, 31)
        Me._dtp_OraDocDALLA.TabIndex = 30
        '
        '_dtp_DataDocDALLA
        '
        Me._dtp_DataDocDALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_DataDocDALLA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDocDALLA.Location = New System.Drawing.Point(6, 24)
        Me._dtp_DataDocDALLA.Name = "_dtp_DataDocDALLA"
        Me._dtp_DataDocDALLA.Size = New System.Drawing.Size(128, 31)
        Me._dtp_DataDocDALLA.TabIndex = 12
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox2.Controls.Add(Me._cmbFiltri)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(632, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 64)
        Me.GroupBox2.TabIndex = 316
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtri Visualizzazione"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Controls.Add(Me._dtp_OraDocALLA)
        Me.GroupBox1.Controls.Add(Me._dtp_DataDocALLA)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(244, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(234, 64)
        Me.GroupBox1.TabIndex = 315
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "alla data:"
        '
        '_dtp_OraDocALLA
        '
        Me._dtp_OraDocALLA.CustomFormat = " HH:mm "
        Me._dtp_OraDocALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_OraDocALLA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraDocALLA.Location = New System.Drawing.Point(139, 24)
        Me._dtp_OraDocALLA.Name = "_dtp_OraDocALLA"
        Me._dtp_OraDocALLA.ShowUpDown = True
        Me._dtp_OraDocALLA.Size = New System.Drawing.Size(87, 31)
        Me._dtp_OraDocALLA.TabIndex = 30
        '
        '_dtp_DataDocALLA
        '
        Me._dtp_DataDocALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_DataDocALLA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDocALLA.Location = New System.Drawing.Point(6, 24)
        Me._dtp_DataDocALLA.Name = "_dtp_DataDocALLA"
        Me._dtp_DataDocALLA.Size = New System.Drawing.Size(128, 31)
        Me._dtp_DataDocALLA.TabIndex = 12
        '
        'TmrGraph
        '
        Me.TmrGraph.Enabled = True
        '
        '_gbSettaggi
        '
        Me._gbSettaggi.Controls.Add(Me._bnSettaggi)
        Me._gbSettaggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gbSettaggi.ForeColor = System.Drawing.Color.White
        Me._gbSettaggi.Location = New System.Drawing.Point(12, 482)
        Me._gbSettaggi.Name = "_gbSettaggi"
        Me._gbSettaggi.Size = New System.Drawing.Size(183, 134)
        Me._gbSettaggi.TabIndex = 316
        Me._gbSettaggi.TabStop = False
        '
        '_bnSettaggi
        '
        Me._bnSettaggi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSettaggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSettaggi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnSettaggi.Location = New System.Drawing.Point(17, 20)
        Me._bnSettaggi.Name = "_bnSettaggi"
        Me._bnSettaggi.Size = New System.Drawing.Size(147, 103)
        Me._bnSettaggi.TabIndex = 318
        Me._bnSettaggi.Text = "SETTAGGI"
        Me._bnSettaggi.UseVisualStyleBackColor = False
        '
        'FE_pathDocumento
        '
        Me.FE_pathDocumento.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_pathDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FE_pathDocumento.ForeColor = System.Drawing.Color.Black
        Me.FE_pathDocumento.Location = New System.Drawing.Point(13, 98)
        Me.FE_pathDocumento.Name = "FE_pathDocumento"
        Me.FE_pathDocumento.Size = New System.Drawing.Size(352, 21)
        Me.FE_pathDocumento.TabIndex = 313
        Me.FE_pathDocumento.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_pathDocumento.BELNEZA_caratteriConsentiti = "T"c
        Me.FE_pathDocumento.BELNEZA_consentiZeroIniziale = True
        Me.FE_pathDocumento.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_pathDocumento.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.FE_pathDocumento.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_pathDocumento.BELNEZA_RossoSeNegativo = True
        Me.FE_pathDocumento.BELNEZA_Segno = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Khaki
        Me.Label2.Location = New System.Drawing.Point(490, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 40)
        Me.Label2.TabIndex = 322
        Me.Label2.Text = "Visualizza nell'elenco anche i documenti Eliminati "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_chkVisualizzaAncheEliminati
        '
        Me._chkVisualizzaAncheEliminati.AutoSize = True
        Me._chkVisualizzaAncheEliminati.Location = New System.Drawing.Point(546, 57)
        Me._chkVisualizzaAncheEliminati.Name = "_chkVisualizzaAncheEliminati"
        Me._chkVisualizzaAncheEliminati.Size = New System.Drawing.Size(15, 14)
        Me._chkVisualizzaAncheEliminati.TabIndex = 321
        Me._chkVisualizzaAncheEliminati.UseVisualStyleBackColor = True
        '
        'A214_AdE_Pannello
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1012, 628)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._chkVisualizzaAncheEliminati)
        Me.Controls.Add(Me._gbSettaggi)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me._dgv_righe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A214_AdE_Pannello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Gestione Documenti Elettronici"
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me._gbSettaggi.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _cmbFiltri As System.Windows.Forms.ComboBox
    Friend WithEvents _bnGeneraXML As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents FE_pathDocumento As Retail.textBoxCustomPlus
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_OraDocDALLA As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DataDocDALLA As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_OraDocALLA As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DataDocALLA As System.Windows.Forms.DateTimePicker
    Private WithEvents TmrGraph As System.Windows.Forms.Timer
    Friend WithEvents _bnSoloNotifiche As System.Windows.Forms.Button
    Friend WithEvents _gbSettaggi As System.Windows.Forms.GroupBox
    Friend WithEvents _BnApriHosting As System.Windows.Forms.Button
    Friend WithEvents _bnSettaggi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _chkRigeneraSequenza As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _chkVisualizzaAncheEliminati As System.Windows.Forms.CheckBox
End Class
