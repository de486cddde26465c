<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A210_Gestione_CassettiOperatori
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._pnlBanconote = New System.Windows.Forms.Panel
        Me._cmbCausali = New System.Windows.Forms.ComboBox
        Me._txtImporto = New System.Windows.Forms.TextBox
        Me._bnChiusuraNormale = New System.Windows.Forms.Button
        Me._pnlLiberi = New System.Windows.Forms.Panel
        Me._lblImporto = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._pnlMonete = New System.Windows.Forms.Panel
        Me._dgvDistinta = New System.Windows.Forms.DataGridView
        Me._bnAddOnflyAnaCausali = New System.Windows.Forms.Button
        Me._bnChiusuraPosticipata = New System.Windows.Forms.Button
        Me._bnIndietro = New System.Windows.Forms.Button
        CType(Me._dgvDistinta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pnlBanconote
        '
        Me._pnlBanconote.BackColor = System.Drawing.Color.Silver
        Me._pnlBanconote.Location = New System.Drawing.Point(417, 7)
        Me._pnlBanconote.Name = "_pnlBanconote"
        Me._pnlBanconote.Size = New System.Drawing.Size(445, 212)
        Me._pnlBanconote.TabIndex = 13
        '
        '_cmbCausali
        '
        Me._cmbCausali.Font = New System.Drawing.Font("Courier New", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(74, 98)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(233, 40)
        Me._cmbCausali.TabIndex = 19
        Me._cmbCausali.Visible = False
        '
        '_txtImporto
        '
        Me._txtImporto.BackColor = System.Drawing.Color.Blue
        Me._txtImporto.Font = New System.Drawing.Font("Courier New", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtImporto.ForeColor = System.Drawing.Color.White
        Me._txtImporto.Location = New System.Drawing.Point(74, 49)
        Me._txtImporto.Name = "_txtImporto"
        Me._txtImporto.ReadOnly = True
        Me._txtImporto.Size = New System.Drawing.Size(233, 47)
        Me._txtImporto.TabIndex = 15
        Me._txtImporto.Text = "0,00"
        Me._txtImporto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_bnChiusuraNormale
        '
        Me._bnChiusuraNormale.ForeColor = System.Drawing.Color.Black
        Me._bnChiusuraNormale.Location = New System.Drawing.Point(725, 376)
        Me._bnChiusuraNormale.Name = "_bnChiusuraNormale"
        Me._bnChiusuraNormale.Size = New System.Drawing.Size(137, 73)
        Me._bnChiusuraNormale.TabIndex = 20
        Me._bnChiusuraNormale.Text = "CHIUDI CASSETTO"
        Me._bnChiusuraNormale.UseVisualStyleBackColor = True
        '
        '_pnlLiberi
        '
        Me._pnlLiberi.BackColor = System.Drawing.Color.Silver
        Me._pnlLiberi.Location = New System.Drawing.Point(417, 224)
        Me._pnlLiberi.Name = "_pnlLiberi"
        Me._pnlLiberi.Size = New System.Drawing.Size(10, 29)
        Me._pnlLiberi.TabIndex = 36
        '
        '_lblImporto
        '
        Me._lblImporto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblImporto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblImporto.ForeColor = System.Drawing.Color.Black
        Me._lblImporto.Location = New System.Drawing.Point(12, 8)
        Me._lblImporto.Name = "_lblImporto"
        Me._lblImporto.Size = New System.Drawing.Size(376, 38)
        Me._lblImporto.TabIndex = 90
        Me._lblImporto.Text = "FONDO CASSA"
        Me._lblImporto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(404, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(5, 447)
        Me.GroupBox1.TabIndex = 91
        Me.GroupBox1.TabStop = False
        '
        '_pnlMonete
        '
        Me._pnlMonete.Location = New System.Drawing.Point(429, 224)
        Me._pnlMonete.Name = "_pnlMonete"
        Me._pnlMonete.Size = New System.Drawing.Size(422, 144)
        Me._pnlMonete.TabIndex = 92
        '
        '_dgvDistinta
        '
        Me._dgvDistinta.AllowUserToAddRows = False
        Me._dgvDistinta.AllowUserToDeleteRows = False
        Me._dgvDistinta.AllowUserToResizeColumns = False
        Me._dgvDistinta.AllowUserToResizeRows = False
        Me._dgvDistinta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDistinta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvDistinta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvDistinta.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvDistinta.GridColor = System.Drawing.Color.White
        Me._dgvDistinta.Location = New System.Drawing.Point(12, 102)
        Me._dgvDistinta.MultiSelect = False
        Me._dgvDistinta.Name = "_dgvDistinta"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDistinta.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvDistinta.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me._dgvDistinta.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvDistinta.RowTemplate.Height = 40
        Me._dgvDistinta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvDistinta.Size = New System.Drawing.Size(376, 344)
        Me._dgvDistinta.TabIndex = 271
        Me._dgvDistinta.Visible = False
        '
        '_bnAddOnflyAnaCausali
        '
        Me._bnAddOnflyAnaCausali.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnAddOnflyAnaCausali.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAddOnflyAnaCausali.ForeColor = System.Drawing.Color.Blue
        Me._bnAddOnflyAnaCausali.Location = New System.Drawing.Point(313, 49)
        Me._bnAddOnflyAnaCausali.Name = "_bnAddOnflyAnaCausali"
        Me._bnAddOnflyAnaCausali.Size = New System.Drawing.Size(75, 47)
        Me._bnAddOnflyAnaCausali.TabIndex = 272
        Me._bnAddOnflyAnaCausali.Text = "+"
        Me._bnAddOnflyAnaCausali.UseVisualStyleBackColor = False
        '
        '_bnChiusuraPosticipata
        '
        Me._bnChiusuraPosticipata.ForeColor = System.Drawing.Color.Black
        Me._bnChiusuraPosticipata.Location = New System.Drawing.Point(417, 376)
        Me._bnChiusuraPosticipata.Name = "_bnChiusuraPosticipata"
        Me._bnChiusuraPosticipata.Size = New System.Drawing.Size(137, 73)
        Me._bnChiusuraPosticipata.TabIndex = 273
        Me._bnChiusuraPosticipata.Text = "CHIUDI CASSETTO CON CONTEGGIO POSTICIPATO"
        Me._bnChiusuraPosticipata.UseVisualStyleBackColor = True
        Me._bnChiusuraPosticipata.Visible = False
        '
        '_bnIndietro
        '
        Me._bnIndietro.ForeColor = System.Drawing.Color.Black
        Me._bnIndietro.Location = New System.Drawing.Point(569, 376)
        Me._bnIndietro.Name = "_bnIndietro"
        Me._bnIndietro.Size = New System.Drawing.Size(137, 73)
        Me._bnIndietro.TabIndex = 274
        Me._bnIndietro.Text = "ESCI"
        Me._bnIndietro.UseVisualStyleBackColor = True
        '
        'A210_Gestione_CassettiOperatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(870, 458)
        Me.Controls.Add(Me._bnIndietro)
        Me.Controls.Add(Me._bnChiusuraPosticipata)
        Me.Controls.Add(Me._pnlLiberi)
        Me.Controls.Add(Me._pnlMonete)
        Me.Controls.Add(Me._bnAddOnflyAnaCausali)
        Me.Controls.Add(Me._cmbCausali)
        Me.Controls.Add(Me._dgvDistinta)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._lblImporto)
        Me.Controls.Add(Me._bnChiusuraNormale)
        Me.Controls.Add(Me._txtImporto)
        Me.Controls.Add(Me._pnlBanconote)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(250, 166)
        Me.Name = "A210_Gestione_CassettiOperatori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Cassetto Operatore"
        CType(Me._dgvDistinta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _pnlBanconote As System.Windows.Forms.Panel
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _txtImporto As System.Windows.Forms.TextBox
    Friend WithEvents _bnChiusuraNormale As System.Windows.Forms.Button
    Friend WithEvents _pnlLiberi As System.Windows.Forms.Panel
    Friend WithEvents _lblImporto As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _pnlMonete As System.Windows.Forms.Panel
    Friend WithEvents _dgvDistinta As System.Windows.Forms.DataGridView
    Friend WithEvents _bnAddOnflyAnaCausali As System.Windows.Forms.Button
    Friend WithEvents _bnChiusuraPosticipata As System.Windows.Forms.Button
    Friend WithEvents _bnIndietro As System.Windows.Forms.Button
End Class
