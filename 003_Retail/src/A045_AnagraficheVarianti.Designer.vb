<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A045_AnagraficheVarianti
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._tmrKickStart = New System.Windows.Forms.Timer(Me.components)
        Me._lblCodiceDGW = New System.Windows.Forms.Label()
        Me._lblInfo = New System.Windows.Forms.Label()
        Me._btnGestioneAssociazioni = New System.Windows.Forms.Button()
        Me._dgvArticoliAssociati = New Retail.DataGridViewPlus()
        Me.ColCodArticoloAssociato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDenominazioneArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCodArtFor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFUNC = New System.Windows.Forms.DataGridViewButtonColumn()
        Me._dgvVarianti = New Retail.DataGridViewPlus()
        Me.ColCODICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDENOMINAZIONE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPPOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPNEG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColP2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColP3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColP4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCODICEARTICOLOSFUSO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTAINUDMASFUSO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUDMAARTICOLOSFUSO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColARTICOLOSFUSO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDELSFUSO = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColELIMINA = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me._dgvArticoliAssociati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvVarianti, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Size = New System.Drawing.Size(820, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "ANAGRAFICA VARIANTI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 579)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "RIPULISCI"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(752, 579)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 7
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_tmrKickStart
        '
        '
        '_lblCodiceDGW
        '
        Me._lblCodiceDGW.BackColor = System.Drawing.Color.Silver
        Me._lblCodiceDGW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceDGW.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceDGW.Location = New System.Drawing.Point(32, 18)
        Me._lblCodiceDGW.Name = "_lblCodiceDGW"
        Me._lblCodiceDGW.Size = New System.Drawing.Size(144, 23)
        Me._lblCodiceDGW.TabIndex = 1
        Me._lblCodiceDGW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceDGW.Visible = False
        '
        '_lblInfo
        '
        Me._lblInfo.BackColor = System.Drawing.Color.Silver
        Me._lblInfo.ForeColor = System.Drawing.Color.Black
        Me._lblInfo.Location = New System.Drawing.Point(98, 588)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(420, 23)
        Me._lblInfo.TabIndex = 5
        Me._lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnGestioneAssociazioni
        '
        Me._btnGestioneAssociazioni.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnGestioneAssociazioni.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnGestioneAssociazioni.ForeColor = System.Drawing.Color.Blue
        Me._btnGestioneAssociazioni.Location = New System.Drawing.Point(524, 579)
        Me._btnGestioneAssociazioni.Name = "_btnGestioneAssociazioni"
        Me._btnGestioneAssociazioni.Size = New System.Drawing.Size(222, 40)
        Me._btnGestioneAssociazioni.TabIndex = 6
        Me._btnGestioneAssociazioni.Text = "GESTIONE ASSOCIAZIONI"
        Me._btnGestioneAssociazioni.UseVisualStyleBackColor = False
        '
        '_dgvArticoliAssociati
        '
        Me._dgvArticoliAssociati.AllowUserToAddRows = False
        Me._dgvArticoliAssociati.AllowUserToDeleteRows = False
        Me._dgvArticoliAssociati.AllowUserToResizeColumns = False
        Me._dgvArticoliAssociati.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvArticoliAssociati.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvArticoliAssociati.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvArticoliAssociati.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvArticoliAssociati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me._dgvArticoliAssociati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvArticoliAssociati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCodArticoloAssociato, Me.ColDenominazioneArticolo, Me.ColCodArtFor, Me.ColFUNC})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvArticoliAssociati.DefaultCellStyle = DataGridViewCellStyle32
        Me._dgvArticoliAssociati.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me._dgvArticoliAssociati.Location = New System.Drawing.Point(595, 59)
        Me._dgvArticoliAssociati.MultiSelect = False
        Me._dgvArticoliAssociati.Name = "_dgvArticoliAssociati"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvArticoliAssociati.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me._dgvArticoliAssociati.RowHeadersVisible = False
        Me._dgvArticoliAssociati.RowTemplate.Height = 30
        Me._dgvArticoliAssociati.RowTemplate.ReadOnly = True
        Me._dgvArticoliAssociati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvArticoliAssociati.Size = New System.Drawing.Size(237, 501)
        Me._dgvArticoliAssociati.TabIndex = 3
        '
        'ColCodArticoloAssociato
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCodArticoloAssociato.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColCodArticoloAssociato.HeaderText = "Codice"
        Me.ColCodArticoloAssociato.Name = "ColCodArticoloAssociato"
        Me.ColCodArticoloAssociato.ReadOnly = True
        Me.ColCodArticoloAssociato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCodArticoloAssociato.Visible = False
        Me.ColCodArticoloAssociato.Width = 10
        '
        'ColDenominazioneArticolo
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.ColDenominazioneArticolo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColDenominazioneArticolo.HeaderText = "ARTICOLI ASSOCIATI (INS)"
        Me.ColDenominazioneArticolo.MaxInputLength = 200
        Me.ColDenominazioneArticolo.Name = "ColDenominazioneArticolo"
        Me.ColDenominazioneArticolo.ReadOnly = True
        Me.ColDenominazioneArticolo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColDenominazioneArticolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColDenominazioneArticolo.Width = 120
        '
        'ColCodArtFor
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCodArtFor.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCodArtFor.HeaderText = "Cod Art For"
        Me.ColCodArtFor.Name = "ColCodArtFor"
        Me.ColCodArtFor.ReadOnly = True
        Me.ColCodArtFor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCodArtFor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCodArtFor.Width = 50
        '
        'ColFUNC
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.Blue
        Me.ColFUNC.DefaultCellStyle = DataGridViewCellStyle31
        Me.ColFUNC.HeaderText = "(<=)"
        Me.ColFUNC.Name = "ColFUNC"
        Me.ColFUNC.ReadOnly = True
        Me.ColFUNC.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC.Text = ""
        Me.ColFUNC.Width = 40
        '
        '_dgvVarianti
        '
        Me._dgvVarianti.AllowUserToAddRows = False
        Me._dgvVarianti.AllowUserToDeleteRows = False
        Me._dgvVarianti.AllowUserToResizeColumns = False
        Me._dgvVarianti.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvVarianti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgvVarianti.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvVarianti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvVarianti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvVarianti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvVarianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCODICE, Me.ColDENOMINAZIONE, Me.ColPPOS, Me.ColPNEG, Me.ColP1, Me.ColP2, Me.ColP3, Me.ColP4, Me.ColCODICEARTICOLOSFUSO, Me.ColQTAINUDMASFUSO, Me.ColUDMAARTICOLOSFUSO, Me.ColARTICOLOSFUSO, Me.ColDELSFUSO, Me.ColELIMINA})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvVarianti.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgvVarianti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me._dgvVarianti.Location = New System.Drawing.Point(12, 59)
        Me._dgvVarianti.MultiSelect = False
        Me._dgvVarianti.Name = "_dgvVarianti"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvVarianti.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgvVarianti.RowHeadersVisible = False
        Me._dgvVarianti.RowTemplate.Height = 30
        Me._dgvVarianti.RowTemplate.ReadOnly = True
        Me._dgvVarianti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvVarianti.Size = New System.Drawing.Size(577, 501)
        Me._dgvVarianti.TabIndex = 2
        '
        'ColCODICE
        '
        Me.ColCODICE.DataPropertyName = "CODICE"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCODICE.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColCODICE.HeaderText = "Codice"
        Me.ColCODICE.Name = "ColCODICE"
        Me.ColCODICE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCODICE.Visible = False
        Me.ColCODICE.Width = 10
        '
        'ColDENOMINAZIONE
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.ColDENOMINAZIONE.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColDENOMINAZIONE.HeaderText = "VARIANTE"
        Me.ColDENOMINAZIONE.MaxInputLength = 200
        Me.ColDENOMINAZIONE.Name = "ColDENOMINAZIONE"
        Me.ColDENOMINAZIONE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColDENOMINAZIONE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColDENOMINAZIONE.Width = 90
        '
        'ColPPOS
        '
        Me.ColPPOS.DataPropertyName = "PPOS"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.NullValue = Nothing
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.ColPPOS.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColPPOS.HeaderText = "P+"
        Me.ColPPOS.Name = "ColPPOS"
        Me.ColPPOS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPPOS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPPOS.Width = 35
        '
        'ColPNEG
        '
        Me.ColPNEG.DataPropertyName = "PNEG"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.ColPNEG.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColPNEG.HeaderText = "P-"
        Me.ColPNEG.Name = "ColPNEG"
        Me.ColPNEG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPNEG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPNEG.Width = 35
        '
        'ColP1
        '
        Me.ColP1.DataPropertyName = "P1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.ColP1.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColP1.HeaderText = "P1"
        Me.ColP1.Name = "ColP1"
        Me.ColP1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColP1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColP1.Width = 35
        '
        'ColP2
        '
        Me.ColP2.DataPropertyName = "P2"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.ColP2.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColP2.HeaderText = "P2"
        Me.ColP2.Name = "ColP2"
        Me.ColP2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColP2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColP2.Width = 35
        '
        'ColP3
        '
        Me.ColP3.DataPropertyName = "P3"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.ColP3.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColP3.HeaderText = "P3"
        Me.ColP3.Name = "ColP3"
        Me.ColP3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColP3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColP3.Width = 35
        '
        'ColP4
        '
        Me.ColP4.DataPropertyName = "P4"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.ColP4.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColP4.HeaderText = "P4"
        Me.ColP4.Name = "ColP4"
        Me.ColP4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColP4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColP4.Width = 35
        '
        'ColCODICEARTICOLOSFUSO
        '
        Me.ColCODICEARTICOLOSFUSO.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCODICEARTICOLOSFUSO.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColCODICEARTICOLOSFUSO.HeaderText = "Codice art sfuso"
        Me.ColCODICEARTICOLOSFUSO.Name = "ColCODICEARTICOLOSFUSO"
        Me.ColCODICEARTICOLOSFUSO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCODICEARTICOLOSFUSO.Visible = False
        Me.ColCODICEARTICOLOSFUSO.Width = 10
        '
        'ColQTAINUDMASFUSO
        '
        Me.ColQTAINUDMASFUSO.DataPropertyName = "QTAINUDMASFUSO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        Me.ColQTAINUDMASFUSO.DefaultCellStyle = DataGridViewCellStyle19
        Me.ColQTAINUDMASFUSO.HeaderText = ""
        Me.ColQTAINUDMASFUSO.Name = "ColQTAINUDMASFUSO"
        Me.ColQTAINUDMASFUSO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColQTAINUDMASFUSO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColQTAINUDMASFUSO.Width = 30
        '
        'ColUDMAARTICOLOSFUSO
        '
        Me.ColUDMAARTICOLOSFUSO.DataPropertyName = "UDMAARTICOLOSFUSO"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.ColUDMAARTICOLOSFUSO.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColUDMAARTICOLOSFUSO.HeaderText = ""
        Me.ColUDMAARTICOLOSFUSO.Name = "ColUDMAARTICOLOSFUSO"
        Me.ColUDMAARTICOLOSFUSO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColUDMAARTICOLOSFUSO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColUDMAARTICOLOSFUSO.Width = 40
        '
        'ColARTICOLOSFUSO
        '
        Me.ColARTICOLOSFUSO.DataPropertyName = "ARTICOLOSFUSO"
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        Me.ColARTICOLOSFUSO.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColARTICOLOSFUSO.HeaderText = "Articolo sfuso consumato"
        Me.ColARTICOLOSFUSO.Name = "ColARTICOLOSFUSO"
        Me.ColARTICOLOSFUSO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColARTICOLOSFUSO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColARTICOLOSFUSO.Width = 90
        '
        'ColDELSFUSO
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Blue
        Me.ColDELSFUSO.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColDELSFUSO.HeaderText = ""
        Me.ColDELSFUSO.Name = "ColDELSFUSO"
        Me.ColDELSFUSO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColDELSFUSO.Text = ""
        Me.ColDELSFUSO.Width = 40
        '
        'ColELIMINA
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Red
        Me.ColELIMINA.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColELIMINA.HeaderText = ""
        Me.ColELIMINA.Name = "ColELIMINA"
        Me.ColELIMINA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColELIMINA.Text = ""
        Me.ColELIMINA.Width = 40
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODICE"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn1.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn2.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 200
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn3.HeaderText = "Codice articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "QTAARTICOLOSFUSO"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantità articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ARTICOLOSFUSO"
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = "0"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn5.HeaderText = "Articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CODICEARTICOLOASSOCIATO"
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn6.HeaderText = "Codice articolo associato"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ARTICOLOASSOCIATO"
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn7.HeaderText = "Articolo associato"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 120
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "P4"
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn8.HeaderText = "P4"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn9.HeaderText = "Codice articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "QTAARTICOLOSFUSO"
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn10.HeaderText = "Quantità articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "UDMAARTICOLOSFUSO"
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn11.HeaderText = "UDMA"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ARTICOLOSFUSO"
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn12.HeaderText = "Articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 120
        '
        'A045_AnagraficheVarianti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(844, 631)
        Me.Controls.Add(Me._btnGestioneAssociazioni)
        Me.Controls.Add(Me._dgvArticoliAssociati)
        Me.Controls.Add(Me._lblInfo)
        Me.Controls.Add(Me._lblCodiceDGW)
        Me.Controls.Add(Me._dgvVarianti)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A045_AnagraficheVarianti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvArticoliAssociati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvVarianti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _dgvVarianti As Retail.DataGridViewPlus
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _tmrKickStart As System.Windows.Forms.Timer
    Friend WithEvents _lblCodiceDGW As System.Windows.Forms.Label
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _dgvArticoliAssociati As Retail.DataGridViewPlus
    Friend WithEvents _btnGestioneAssociazioni As System.Windows.Forms.Button
    Friend WithEvents ColCODICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDENOMINAZIONE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPPOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPNEG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColP2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColP3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColP4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCODICEARTICOLOSFUSO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTAINUDMASFUSO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUDMAARTICOLOSFUSO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColARTICOLOSFUSO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDELSFUSO As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColELIMINA As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCodArticoloAssociato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDenominazioneArticolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCodArtFor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFUNC As System.Windows.Forms.DataGridViewButtonColumn
End Class
