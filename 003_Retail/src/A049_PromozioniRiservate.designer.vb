<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A049_PromozioniRiservate
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione form Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere creata utilizzando Progettazione Windows Form.
    'Non utilizzare l'editor del codice per crearla.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnRimuoviTutte = New System.Windows.Forms.Button
        Me._lblDescPromozione = New System.Windows.Forms.Label
        Me._lblDESCE = New System.Windows.Forms.Label
        Me._rdbSESSO_F = New System.Windows.Forms.RadioButton
        Me._rdbSESSO_M = New System.Windows.Forms.RadioButton
        Me._lblDESCApplicaA = New System.Windows.Forms.Label
        Me._dgvElenco = New System.Windows.Forms.DataGridView
        Me._btnApplica = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._rdbSESSO_NF = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._lblETA_E = New System.Windows.Forms.Label
        Me._lblETA_CompresaTra = New System.Windows.Forms.Label
        Me._lblETA_MinoreUgualeA = New System.Windows.Forms.Label
        Me._lblETA_MaggioreUgualeA = New System.Windows.Forms.Label
        Me._rdbETA_CompresaTraE = New System.Windows.Forms.RadioButton
        Me._rdbETA_NF = New System.Windows.Forms.RadioButton
        Me._rdbETA_MaggioreUgualeA = New System.Windows.Forms.RadioButton
        Me._rdbETA_MinoreUgualeA = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me._cmb_Professione = New System.Windows.Forms.ComboBox
        Me._rdbLAVORO_NF = New System.Windows.Forms.RadioButton
        Me._rdbLAVORO_SoloPer = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._txtCITTA_CAP = New System.Windows.Forms.TextBox
        Me._rdbCITTA_NF = New System.Windows.Forms.RadioButton
        Me._rdbCITTA_CAP = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me._lblTIPOLOGIA = New System.Windows.Forms.Label
        Me._rdbTIPOLOGIA_NF = New System.Windows.Forms.RadioButton
        Me._rdbTIPOLOGIA_Specifica = New System.Windows.Forms.RadioButton
        Me._lblPROMOZIONE = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn
        CType(Me._dgvElenco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(809, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "PROMOZIONI RISERVATE A CLIENTE"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(740, 550)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 12
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnRimuoviTutte
        '
        Me._btnRimuoviTutte.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRimuoviTutte.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRimuoviTutte.ForeColor = System.Drawing.Color.Blue
        Me._btnRimuoviTutte.Location = New System.Drawing.Point(568, 550)
        Me._btnRimuoviTutte.Name = "_btnRimuoviTutte"
        Me._btnRimuoviTutte.Size = New System.Drawing.Size(166, 40)
        Me._btnRimuoviTutte.TabIndex = 11
        Me._btnRimuoviTutte.Text = "RIMUOVI TUTTE"
        Me._btnRimuoviTutte.UseVisualStyleBackColor = False
        '
        '_lblDescPromozione
        '
        Me._lblDescPromozione.AutoSize = True
        Me._lblDescPromozione.Location = New System.Drawing.Point(21, 70)
        Me._lblDescPromozione.Name = "_lblDescPromozione"
        Me._lblDescPromozione.Size = New System.Drawing.Size(80, 13)
        Me._lblDescPromozione.TabIndex = 1
        Me._lblDescPromozione.Text = "PROMOZIONE"
        '
        '_lblDESCE
        '
        Me._lblDESCE.AutoSize = True
        Me._lblDESCE.Location = New System.Drawing.Point(212, 90)
        Me._lblDESCE.Name = "_lblDESCE"
        Me._lblDESCE.Size = New System.Drawing.Size(13, 13)
        Me._lblDESCE.TabIndex = 7
        Me._lblDESCE.Text = "e"
        '
        '_rdbSESSO_F
        '
        Me._rdbSESSO_F.AutoSize = True
        Me._rdbSESSO_F.Location = New System.Drawing.Point(6, 65)
        Me._rdbSESSO_F.Name = "_rdbSESSO_F"
        Me._rdbSESSO_F.Size = New System.Drawing.Size(57, 17)
        Me._rdbSESSO_F.TabIndex = 2
        Me._rdbSESSO_F.Text = "Donne"
        Me._rdbSESSO_F.UseVisualStyleBackColor = True
        '
        '_rdbSESSO_M
        '
        Me._rdbSESSO_M.AutoSize = True
        Me._rdbSESSO_M.Location = New System.Drawing.Point(6, 42)
        Me._rdbSESSO_M.Name = "_rdbSESSO_M"
        Me._rdbSESSO_M.Size = New System.Drawing.Size(57, 17)
        Me._rdbSESSO_M.TabIndex = 1
        Me._rdbSESSO_M.Text = "Uomini"
        Me._rdbSESSO_M.UseVisualStyleBackColor = True
        '
        '_lblDESCApplicaA
        '
        Me._lblDESCApplicaA.Location = New System.Drawing.Point(21, 100)
        Me._lblDESCApplicaA.Name = "_lblDESCApplicaA"
        Me._lblDESCApplicaA.Size = New System.Drawing.Size(166, 13)
        Me._lblDESCApplicaA.TabIndex = 3
        Me._lblDESCApplicaA.Text = "APPLICA A CLIENTI..."
        '
        '_dgvElenco
        '
        Me._dgvElenco.AllowUserToAddRows = False
        Me._dgvElenco.AllowUserToDeleteRows = False
        Me._dgvElenco.AllowUserToResizeColumns = False
        Me._dgvElenco.AllowUserToResizeRows = False
        Me._dgvElenco.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvElenco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvElenco.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvElenco.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvElenco.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvElenco.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvElenco.Location = New System.Drawing.Point(12, 399)
        Me._dgvElenco.MultiSelect = False
        Me._dgvElenco.Name = "_dgvElenco"
        Me._dgvElenco.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvElenco.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvElenco.RowHeadersVisible = False
        Me._dgvElenco.RowTemplate.Height = 30
        Me._dgvElenco.RowTemplate.ReadOnly = True
        Me._dgvElenco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvElenco.Size = New System.Drawing.Size(808, 142)
        Me._dgvElenco.TabIndex = 10
        '
        '_btnApplica
        '
        Me._btnApplica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnApplica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnApplica.ForeColor = System.Drawing.Color.Blue
        Me._btnApplica.Location = New System.Drawing.Point(613, 302)
        Me._btnApplica.Name = "_btnApplica"
        Me._btnApplica.Size = New System.Drawing.Size(166, 40)
        Me._btnApplica.TabIndex = 9
        Me._btnApplica.Text = "APPLICA"
        Me._btnApplica.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._rdbSESSO_NF)
        Me.GroupBox1.Controls.Add(Me._rdbSESSO_M)
        Me.GroupBox1.Controls.Add(Me._rdbSESSO_F)
        Me.GroupBox1.Location = New System.Drawing.Point(46, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(151, 148)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        '_rdbSESSO_NF
        '
        Me._rdbSESSO_NF.AutoSize = True
        Me._rdbSESSO_NF.Checked = True
        Me._rdbSESSO_NF.Location = New System.Drawing.Point(6, 19)
        Me._rdbSESSO_NF.Name = "_rdbSESSO_NF"
        Me._rdbSESSO_NF.Size = New System.Drawing.Size(118, 17)
        Me._rdbSESSO_NF.TabIndex = 0
        Me._rdbSESSO_NF.TabStop = True
        Me._rdbSESSO_NF.Text = "Di qualunque sesso"
        Me._rdbSESSO_NF.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._lblETA_E)
        Me.GroupBox2.Controls.Add(Me._lblETA_CompresaTra)
        Me.GroupBox2.Controls.Add(Me._lblETA_MinoreUgualeA)
        Me.GroupBox2.Controls.Add(Me._lblETA_MaggioreUgualeA)
        Me.GroupBox2.Controls.Add(Me._rdbETA_CompresaTraE)
        Me.GroupBox2.Controls.Add(Me._rdbETA_NF)
        Me.GroupBox2.Controls.Add(Me._rdbETA_MaggioreUgualeA)
        Me.GroupBox2.Controls.Add(Me._rdbETA_MinoreUgualeA)
        Me.GroupBox2.Controls.Add(Me._lblDESCE)
        Me.GroupBox2.Location = New System.Drawing.Point(203, 119)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 148)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        '_lblETA_E
        '
        Me._lblETA_E.BackColor = System.Drawing.Color.White
        Me._lblETA_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblETA_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblETA_E.Location = New System.Drawing.Point(231, 85)
        Me._lblETA_E.Name = "_lblETA_E"
        Me._lblETA_E.Size = New System.Drawing.Size(42, 23)
        Me._lblETA_E.TabIndex = 8
        Me._lblETA_E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblETA_CompresaTra
        '
        Me._lblETA_CompresaTra.BackColor = System.Drawing.Color.White
        Me._lblETA_CompresaTra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblETA_CompresaTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblETA_CompresaTra.Location = New System.Drawing.Point(162, 85)
        Me._lblETA_CompresaTra.Name = "_lblETA_CompresaTra"
        Me._lblETA_CompresaTra.Size = New System.Drawing.Size(42, 23)
        Me._lblETA_CompresaTra.TabIndex = 6
        Me._lblETA_CompresaTra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblETA_MinoreUgualeA
        '
        Me._lblETA_MinoreUgualeA.BackColor = System.Drawing.Color.White
        Me._lblETA_MinoreUgualeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblETA_MinoreUgualeA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblETA_MinoreUgualeA.Location = New System.Drawing.Point(162, 62)
        Me._lblETA_MinoreUgualeA.Name = "_lblETA_MinoreUgualeA"
        Me._lblETA_MinoreUgualeA.Size = New System.Drawing.Size(42, 23)
        Me._lblETA_MinoreUgualeA.TabIndex = 4
        Me._lblETA_MinoreUgualeA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblETA_MaggioreUgualeA
        '
        Me._lblETA_MaggioreUgualeA.BackColor = System.Drawing.Color.White
        Me._lblETA_MaggioreUgualeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblETA_MaggioreUgualeA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblETA_MaggioreUgualeA.Location = New System.Drawing.Point(162, 39)
        Me._lblETA_MaggioreUgualeA.Name = "_lblETA_MaggioreUgualeA"
        Me._lblETA_MaggioreUgualeA.Size = New System.Drawing.Size(42, 23)
        Me._lblETA_MaggioreUgualeA.TabIndex = 2
        Me._lblETA_MaggioreUgualeA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbETA_CompresaTraE
        '
        Me._rdbETA_CompresaTraE.AutoSize = True
        Me._rdbETA_CompresaTraE.Location = New System.Drawing.Point(6, 88)
        Me._rdbETA_CompresaTraE.Name = "_rdbETA_CompresaTraE"
        Me._rdbETA_CompresaTraE.Size = New System.Drawing.Size(126, 17)
        Me._rdbETA_CompresaTraE.TabIndex = 5
        Me._rdbETA_CompresaTraE.Text = "Con età compresa tra"
        Me._rdbETA_CompresaTraE.UseVisualStyleBackColor = True
        '
        '_rdbETA_NF
        '
        Me._rdbETA_NF.AutoSize = True
        Me._rdbETA_NF.Checked = True
        Me._rdbETA_NF.Location = New System.Drawing.Point(6, 19)
        Me._rdbETA_NF.Name = "_rdbETA_NF"
        Me._rdbETA_NF.Size = New System.Drawing.Size(96, 17)
        Me._rdbETA_NF.TabIndex = 0
        Me._rdbETA_NF.TabStop = True
        Me._rdbETA_NF.Text = "Di qualsiasi età"
        Me._rdbETA_NF.UseVisualStyleBackColor = True
        '
        '_rdbETA_MaggioreUgualeA
        '
        Me._rdbETA_MaggioreUgualeA.AutoSize = True
        Me._rdbETA_MaggioreUgualeA.Location = New System.Drawing.Point(6, 42)
        Me._rdbETA_MaggioreUgualeA.Name = "_rdbETA_MaggioreUgualeA"
        Me._rdbETA_MaggioreUgualeA.Size = New System.Drawing.Size(152, 17)
        Me._rdbETA_MaggioreUgualeA.TabIndex = 1
        Me._rdbETA_MaggioreUgualeA.Text = "Con età maggiore uguale a"
        Me._rdbETA_MaggioreUgualeA.UseVisualStyleBackColor = True
        '
        '_rdbETA_MinoreUgualeA
        '
        Me._rdbETA_MinoreUgualeA.AutoSize = True
        Me._rdbETA_MinoreUgualeA.Location = New System.Drawing.Point(6, 65)
        Me._rdbETA_MinoreUgualeA.Name = "_rdbETA_MinoreUgualeA"
        Me._rdbETA_MinoreUgualeA.Size = New System.Drawing.Size(140, 17)
        Me._rdbETA_MinoreUgualeA.TabIndex = 3
        Me._rdbETA_MinoreUgualeA.Text = "Con età minore uguale a"
        Me._rdbETA_MinoreUgualeA.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._cmb_Professione)
        Me.GroupBox3.Controls.Add(Me._rdbLAVORO_NF)
        Me.GroupBox3.Controls.Add(Me._rdbLAVORO_SoloPer)
        Me.GroupBox3.Location = New System.Drawing.Point(507, 119)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(272, 148)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        '_cmb_Professione
        '
        Me._cmb_Professione.BackColor = System.Drawing.Color.White
        Me._cmb_Professione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmb_Professione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmb_Professione.Items.AddRange(New Object() {"", "Imprenditore", "Specialista", "Tecnico", "Impiegato", "Commerciante", "Artigiano", "Agricoltore", "Operaio", "Forze armate", "Altro..."})
        Me._cmb_Professione.Location = New System.Drawing.Point(26, 65)
        Me._cmb_Professione.Name = "_cmb_Professione"
        Me._cmb_Professione.Size = New System.Drawing.Size(230, 21)
        Me._cmb_Professione.TabIndex = 2
        '
        '_rdbLAVORO_NF
        '
        Me._rdbLAVORO_NF.AutoSize = True
        Me._rdbLAVORO_NF.Checked = True
        Me._rdbLAVORO_NF.Location = New System.Drawing.Point(6, 19)
        Me._rdbLAVORO_NF.Name = "_rdbLAVORO_NF"
        Me._rdbLAVORO_NF.Size = New System.Drawing.Size(157, 17)
        Me._rdbLAVORO_NF.TabIndex = 0
        Me._rdbLAVORO_NF.TabStop = True
        Me._rdbLAVORO_NF.Text = "A tutte le categorie di lavoro"
        Me._rdbLAVORO_NF.UseVisualStyleBackColor = True
        '
        '_rdbLAVORO_SoloPer
        '
        Me._rdbLAVORO_SoloPer.AutoSize = True
        Me._rdbLAVORO_SoloPer.Location = New System.Drawing.Point(6, 42)
        Me._rdbLAVORO_SoloPer.Name = "_rdbLAVORO_SoloPer"
        Me._rdbLAVORO_SoloPer.Size = New System.Drawing.Size(64, 17)
        Me._rdbLAVORO_SoloPer.TabIndex = 1
        Me._rdbLAVORO_SoloPer.Text = "Solo per"
        Me._rdbLAVORO_SoloPer.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._txtCITTA_CAP)
        Me.GroupBox4.Controls.Add(Me._rdbCITTA_NF)
        Me.GroupBox4.Controls.Add(Me._rdbCITTA_CAP)
        Me.GroupBox4.Location = New System.Drawing.Point(46, 273)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(189, 100)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        '
        '_txtCITTA_CAP
        '
        Me._txtCITTA_CAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCITTA_CAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCITTA_CAP.Location = New System.Drawing.Point(95, 39)
        Me._txtCITTA_CAP.MaxLength = 5
        Me._txtCITTA_CAP.Name = "_txtCITTA_CAP"
        Me._txtCITTA_CAP.Size = New System.Drawing.Size(68, 22)
        Me._txtCITTA_CAP.TabIndex = 2
        '
        '_rdbCITTA_NF
        '
        Me._rdbCITTA_NF.AutoSize = True
        Me._rdbCITTA_NF.Checked = True
        Me._rdbCITTA_NF.Location = New System.Drawing.Point(6, 19)
        Me._rdbCITTA_NF.Name = "_rdbCITTA_NF"
        Me._rdbCITTA_NF.Size = New System.Drawing.Size(107, 17)
        Me._rdbCITTA_NF.TabIndex = 0
        Me._rdbCITTA_NF.TabStop = True
        Me._rdbCITTA_NF.Text = "Di qualsiasi posto"
        Me._rdbCITTA_NF.UseVisualStyleBackColor = True
        '
        '_rdbCITTA_CAP
        '
        Me._rdbCITTA_CAP.AutoSize = True
        Me._rdbCITTA_CAP.Location = New System.Drawing.Point(6, 42)
        Me._rdbCITTA_CAP.Name = "_rdbCITTA_CAP"
        Me._rdbCITTA_CAP.Size = New System.Drawing.Size(83, 17)
        Me._rdbCITTA_CAP.TabIndex = 1
        Me._rdbCITTA_CAP.Text = "Avente CAP"
        Me._rdbCITTA_CAP.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._lblTIPOLOGIA)
        Me.GroupBox5.Controls.Add(Me._rdbTIPOLOGIA_NF)
        Me.GroupBox5.Controls.Add(Me._rdbTIPOLOGIA_Specifica)
        Me.GroupBox5.Location = New System.Drawing.Point(241, 273)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(366, 100)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        '
        '_lblTIPOLOGIA
        '
        Me._lblTIPOLOGIA.BackColor = System.Drawing.Color.White
        Me._lblTIPOLOGIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTIPOLOGIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTIPOLOGIA.Location = New System.Drawing.Point(22, 62)
        Me._lblTIPOLOGIA.Name = "_lblTIPOLOGIA"
        Me._lblTIPOLOGIA.Size = New System.Drawing.Size(328, 23)
        Me._lblTIPOLOGIA.TabIndex = 2
        Me._lblTIPOLOGIA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbTIPOLOGIA_NF
        '
        Me._rdbTIPOLOGIA_NF.AutoSize = True
        Me._rdbTIPOLOGIA_NF.Checked = True
        Me._rdbTIPOLOGIA_NF.Location = New System.Drawing.Point(6, 19)
        Me._rdbTIPOLOGIA_NF.Name = "_rdbTIPOLOGIA_NF"
        Me._rdbTIPOLOGIA_NF.Size = New System.Drawing.Size(171, 17)
        Me._rdbTIPOLOGIA_NF.TabIndex = 0
        Me._rdbTIPOLOGIA_NF.TabStop = True
        Me._rdbTIPOLOGIA_NF.Text = "Per qualsiasi tipologia di cliente"
        Me._rdbTIPOLOGIA_NF.UseVisualStyleBackColor = True
        '
        '_rdbTIPOLOGIA_Specifica
        '
        Me._rdbTIPOLOGIA_Specifica.AutoSize = True
        Me._rdbTIPOLOGIA_Specifica.Location = New System.Drawing.Point(6, 42)
        Me._rdbTIPOLOGIA_Specifica.Name = "_rdbTIPOLOGIA_Specifica"
        Me._rdbTIPOLOGIA_Specifica.Size = New System.Drawing.Size(130, 17)
        Me._rdbTIPOLOGIA_Specifica.TabIndex = 1
        Me._rdbTIPOLOGIA_Specifica.Text = "Solo per i clienti di tipo"
        Me._rdbTIPOLOGIA_Specifica.UseVisualStyleBackColor = True
        '
        '_lblPROMOZIONE
        '
        Me._lblPROMOZIONE.BackColor = System.Drawing.Color.White
        Me._lblPROMOZIONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPROMOZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPROMOZIONE.Location = New System.Drawing.Point(141, 65)
        Me._lblPROMOZIONE.Name = "_lblPROMOZIONE"
        Me._lblPROMOZIONE.Size = New System.Drawing.Size(324, 23)
        Me._lblPROMOZIONE.TabIndex = 2
        Me._lblPROMOZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DATA"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NOME"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn2.HeaderText = "SETTORE 5"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 190
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "NUMERO"
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn3.HeaderText = "SETTORE 4"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "TAVOLO"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.HeaderText = "SETTORE 3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "STATO"
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn5.HeaderText = "SETTORE 2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 160
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "PREZZO SCONTATO"
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn6.HeaderText = "SETTORE 1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "TIPOLOGIA"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "TIPOLOGIA"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 140
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "IDPROMOZIONE"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "PROMOZIONE"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "PROMOZIONE"
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn9.HeaderText = "PROMOZIONE"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 110
        '
        'Column0
        '
        Me.Column0.DataPropertyName = "IDCLIENTE"
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.Column0.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column0.HeaderText = "ID"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 80
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column1.HeaderText = "CLIENTE"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 200
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "SESSO"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column2.HeaderText = "SESSO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "ETA"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column3.HeaderText = "ETA'"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 40
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "PROFESSIONE"
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column4.HeaderText = "PROFESSIONE"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "CAP"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle38
        Me.Column5.HeaderText = "CAP"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "TIPOLOGIA"
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle39
        Me.Column6.HeaderText = "TIPOLOGIA"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 140
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "IDPROMOZIONE"
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Black
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column7.HeaderText = "IDPROMOZIONE"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "PROMOZIONE"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column8.HeaderText = "PROMOZIONE"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 140
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "ELIMINA"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Red
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle41
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.Width = 50
        '
        'A049_PromozioniRiservate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(832, 601)
        Me.Controls.Add(Me._lblPROMOZIONE)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._btnApplica)
        Me.Controls.Add(Me._lblDESCApplicaA)
        Me.Controls.Add(Me._lblDescPromozione)
        Me.Controls.Add(Me._btnRimuoviTutte)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._dgvElenco)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "A049_PromozioniRiservate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvElenco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnRimuoviTutte As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblDescPromozione As System.Windows.Forms.Label
    Friend WithEvents _lblDESCE As System.Windows.Forms.Label
    Friend WithEvents _rdbSESSO_F As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSESSO_M As System.Windows.Forms.RadioButton
    Friend WithEvents _lblDESCApplicaA As System.Windows.Forms.Label
    Friend WithEvents _dgvElenco As System.Windows.Forms.DataGridView
    Friend WithEvents _btnApplica As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbSESSO_NF As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbETA_NF As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbETA_MaggioreUgualeA As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbETA_MinoreUgualeA As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbETA_CompresaTraE As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbLAVORO_NF As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbLAVORO_SoloPer As System.Windows.Forms.RadioButton
    Friend WithEvents _cmb_Professione As System.Windows.Forms.ComboBox
    Friend WithEvents _lblETA_E As System.Windows.Forms.Label
    Friend WithEvents _lblETA_CompresaTra As System.Windows.Forms.Label
    Friend WithEvents _lblETA_MinoreUgualeA As System.Windows.Forms.Label
    Friend WithEvents _lblETA_MaggioreUgualeA As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbCITTA_NF As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCITTA_CAP As System.Windows.Forms.RadioButton
    Friend WithEvents _txtCITTA_CAP As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbTIPOLOGIA_NF As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTIPOLOGIA_Specifica As System.Windows.Forms.RadioButton
    Friend WithEvents _lblTIPOLOGIA As System.Windows.Forms.Label
    Friend WithEvents _lblPROMOZIONE As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewButtonColumn
End Class
