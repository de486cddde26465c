<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A046_AssociazioniVariantiArticoli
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._tmrKickStart = New System.Windows.Forms.Timer(Me.components)
        Me._lblCodiceDGW = New System.Windows.Forms.Label
        Me._btnGestioneAssociazioni = New System.Windows.Forms.Button
        Me._btnCopyOnClipboard = New System.Windows.Forms.Button
        Me._btnCopyFromClipboard = New System.Windows.Forms.Button
        Me._btnPASTEsuTutti = New System.Windows.Forms.Button
        Me._btnPASTEsuTuttaLaCategoria = New System.Windows.Forms.Button
        Me._btnPASTEsuTuttoIlGruppoTouch = New System.Windows.Forms.Button
        Me._lblClipBoard = New System.Windows.Forms.Label
        Me._btnClearClipboard = New System.Windows.Forms.Button
        Me._ckbCleanBeforePaste = New System.Windows.Forms.CheckBox
        Me._txtFiltro = New System.Windows.Forms.TextBox
        Me._dgvCLIPBOARD = New Retail.DataGridViewPlus
        Me.ColFUNC1CLIP = New System.Windows.Forms.DataGridViewButtonColumn
        Me.ColCODICEVARIANTECLIP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColVARIANTECLIP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFUNC2CLIP = New System.Windows.Forms.DataGridViewButtonColumn
        Me._dgvARTICOLIVARIANTI = New Retail.DataGridViewPlus
        Me.ColCODICEARTICOLO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColARTICOLO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColCodArtFor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColCODICEVARIANTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFUNCADD = New System.Windows.Forms.DataGridViewButtonColumn
        Me.ColVARIANTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFUNC1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.ColFUNC2 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me._dgvCLIPBOARD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvARTICOLIVARIANTI, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Text = "ASSOCIAZIONE ARTICOLI VARIANTI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(752, 579)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 12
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
        '_btnGestioneAssociazioni
        '
        Me._btnGestioneAssociazioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnGestioneAssociazioni.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnGestioneAssociazioni.ForeColor = System.Drawing.Color.Red
        Me._btnGestioneAssociazioni.Location = New System.Drawing.Point(296, 58)
        Me._btnGestioneAssociazioni.Name = "_btnGestioneAssociazioni"
        Me._btnGestioneAssociazioni.Size = New System.Drawing.Size(167, 40)
        Me._btnGestioneAssociazioni.TabIndex = 3
        Me._btnGestioneAssociazioni.Text = "DISASSOCIA TUTTO"
        Me._btnGestioneAssociazioni.UseVisualStyleBackColor = False
        '
        '_btnCopyOnClipboard
        '
        Me._btnCopyOnClipboard.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCopyOnClipboard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCopyOnClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCopyOnClipboard.ForeColor = System.Drawing.Color.Blue
        Me._btnCopyOnClipboard.Location = New System.Drawing.Point(469, 103)
        Me._btnCopyOnClipboard.Name = "_btnCopyOnClipboard"
        Me._btnCopyOnClipboard.Size = New System.Drawing.Size(75, 156)
        Me._btnCopyOnClipboard.TabIndex = 6
        Me._btnCopyOnClipboard.Text = "►"
        Me._btnCopyOnClipboard.UseVisualStyleBackColor = False
        '
        '_btnCopyFromClipboard
        '
        Me._btnCopyFromClipboard.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCopyFromClipboard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCopyFromClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCopyFromClipboard.ForeColor = System.Drawing.Color.Blue
        Me._btnCopyFromClipboard.Location = New System.Drawing.Point(469, 265)
        Me._btnCopyFromClipboard.Name = "_btnCopyFromClipboard"
        Me._btnCopyFromClipboard.Size = New System.Drawing.Size(75, 157)
        Me._btnCopyFromClipboard.TabIndex = 7
        Me._btnCopyFromClipboard.Text = "◄"
        Me._btnCopyFromClipboard.UseVisualStyleBackColor = False
        '
        '_btnPASTEsuTutti
        '
        Me._btnPASTEsuTutti.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPASTEsuTutti.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPASTEsuTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPASTEsuTutti.ForeColor = System.Drawing.Color.Blue
        Me._btnPASTEsuTutti.Location = New System.Drawing.Point(469, 428)
        Me._btnPASTEsuTutti.Name = "_btnPASTEsuTutti"
        Me._btnPASTEsuTutti.Size = New System.Drawing.Size(363, 40)
        Me._btnPASTEsuTutti.TabIndex = 8
        Me._btnPASTEsuTutti.Text = "<---   INCOLLA SU TUTTI GLI ARTICOLI"
        Me._btnPASTEsuTutti.UseVisualStyleBackColor = False
        '
        '_btnPASTEsuTuttaLaCategoria
        '
        Me._btnPASTEsuTuttaLaCategoria.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPASTEsuTuttaLaCategoria.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPASTEsuTuttaLaCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPASTEsuTuttaLaCategoria.ForeColor = System.Drawing.Color.Blue
        Me._btnPASTEsuTuttaLaCategoria.Location = New System.Drawing.Point(469, 474)
        Me._btnPASTEsuTuttaLaCategoria.Name = "_btnPASTEsuTuttaLaCategoria"
        Me._btnPASTEsuTuttaLaCategoria.Size = New System.Drawing.Size(363, 40)
        Me._btnPASTEsuTuttaLaCategoria.TabIndex = 9
        Me._btnPASTEsuTuttaLaCategoria.Text = "<---   INCOLLA SU TUTTI GLI ARTICOLI AVENTI CATEGORIA..."
        Me._btnPASTEsuTuttaLaCategoria.UseVisualStyleBackColor = False
        '
        '_btnPASTEsuTuttoIlGruppoTouch
        '
        Me._btnPASTEsuTuttoIlGruppoTouch.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPASTEsuTuttoIlGruppoTouch.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPASTEsuTuttoIlGruppoTouch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPASTEsuTuttoIlGruppoTouch.ForeColor = System.Drawing.Color.Blue
        Me._btnPASTEsuTuttoIlGruppoTouch.Location = New System.Drawing.Point(469, 520)
        Me._btnPASTEsuTuttoIlGruppoTouch.Name = "_btnPASTEsuTuttoIlGruppoTouch"
        Me._btnPASTEsuTuttoIlGruppoTouch.Size = New System.Drawing.Size(363, 40)
        Me._btnPASTEsuTuttoIlGruppoTouch.TabIndex = 10
        Me._btnPASTEsuTuttoIlGruppoTouch.Text = "<---   INCOLLA SU TUTTI GLI ARTICOLI DEL GRUPPO TOUCH..."
        Me._btnPASTEsuTuttoIlGruppoTouch.UseVisualStyleBackColor = False
        '
        '_lblClipBoard
        '
        Me._lblClipBoard.BackColor = System.Drawing.Color.White
        Me._lblClipBoard.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblClipBoard.Location = New System.Drawing.Point(550, 57)
        Me._lblClipBoard.Name = "_lblClipBoard"
        Me._lblClipBoard.Size = New System.Drawing.Size(282, 43)
        Me._lblClipBoard.TabIndex = 13
        Me._lblClipBoard.Text = "SELEZIONATE"
        Me._lblClipBoard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnClearClipboard
        '
        Me._btnClearClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnClearClipboard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnClearClipboard.ForeColor = System.Drawing.Color.Red
        Me._btnClearClipboard.Location = New System.Drawing.Point(469, 57)
        Me._btnClearClipboard.Name = "_btnClearClipboard"
        Me._btnClearClipboard.Size = New System.Drawing.Size(75, 43)
        Me._btnClearClipboard.TabIndex = 5
        Me._btnClearClipboard.Text = "RIPULISCI"
        Me._btnClearClipboard.UseVisualStyleBackColor = False
        '
        '_ckbCleanBeforePaste
        '
        Me._ckbCleanBeforePaste.Location = New System.Drawing.Point(484, 566)
        Me._ckbCleanBeforePaste.Name = "_ckbCleanBeforePaste"
        Me._ckbCleanBeforePaste.Size = New System.Drawing.Size(262, 62)
        Me._ckbCleanBeforePaste.TabIndex = 11
        Me._ckbCleanBeforePaste.Text = "CANCELLA ASSOCIAZIONI PRECEDENTI PRIMA DI INCOLLARE"
        Me._ckbCleanBeforePaste.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbCleanBeforePaste.UseVisualStyleBackColor = True
        '
        '_txtFiltro
        '
        Me._txtFiltro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFiltro.Location = New System.Drawing.Point(12, 67)
        Me._txtFiltro.Name = "_txtFiltro"
        Me._txtFiltro.Size = New System.Drawing.Size(215, 22)
        Me._txtFiltro.TabIndex = 2
        '
        '_dgvCLIPBOARD
        '
        Me._dgvCLIPBOARD.AllowUserToAddRows = False
        Me._dgvCLIPBOARD.AllowUserToDeleteRows = False
        Me._dgvCLIPBOARD.AllowUserToResizeColumns = False
        Me._dgvCLIPBOARD.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvCLIPBOARD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvCLIPBOARD.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvCLIPBOARD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCLIPBOARD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me._dgvCLIPBOARD.ColumnHeadersHeight = 45
        Me._dgvCLIPBOARD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me._dgvCLIPBOARD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFUNC1CLIP, Me.ColCODICEVARIANTECLIP, Me.ColVARIANTECLIP, Me.ColFUNC2CLIP})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvCLIPBOARD.DefaultCellStyle = DataGridViewCellStyle17
        Me._dgvCLIPBOARD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me._dgvCLIPBOARD.Location = New System.Drawing.Point(550, 103)
        Me._dgvCLIPBOARD.MultiSelect = False
        Me._dgvCLIPBOARD.Name = "_dgvCLIPBOARD"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCLIPBOARD.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me._dgvCLIPBOARD.RowHeadersVisible = False
        Me._dgvCLIPBOARD.RowTemplate.Height = 30
        Me._dgvCLIPBOARD.RowTemplate.ReadOnly = True
        Me._dgvCLIPBOARD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvCLIPBOARD.Size = New System.Drawing.Size(282, 319)
        Me._dgvCLIPBOARD.TabIndex = 14
        '
        'ColFUNC1CLIP
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Blue
        Me.ColFUNC1CLIP.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColFUNC1CLIP.HeaderText = ""
        Me.ColFUNC1CLIP.Name = "ColFUNC1CLIP"
        Me.ColFUNC1CLIP.ReadOnly = True
        Me.ColFUNC1CLIP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC1CLIP.Text = ""
        Me.ColFUNC1CLIP.Width = 40
        '
        'ColCODICEVARIANTECLIP
        '
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCODICEVARIANTECLIP.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColCODICEVARIANTECLIP.HeaderText = "Cod Variante"
        Me.ColCODICEVARIANTECLIP.Name = "ColCODICEVARIANTECLIP"
        Me.ColCODICEVARIANTECLIP.ReadOnly = True
        Me.ColCODICEVARIANTECLIP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColCODICEVARIANTECLIP.Visible = False
        Me.ColCODICEVARIANTECLIP.Width = 40
        '
        'ColVARIANTECLIP
        '
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.ColVARIANTECLIP.DefaultCellStyle = DataGridViewCellStyle25
        Me.ColVARIANTECLIP.HeaderText = "VARIANTI (INS)"
        Me.ColVARIANTECLIP.MaxInputLength = 200
        Me.ColVARIANTECLIP.Name = "ColVARIANTECLIP"
        Me.ColVARIANTECLIP.ReadOnly = True
        Me.ColVARIANTECLIP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColVARIANTECLIP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColVARIANTECLIP.Width = 160
        '
        'ColFUNC2CLIP
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Red
        Me.ColFUNC2CLIP.DefaultCellStyle = DataGridViewCellStyle27
        Me.ColFUNC2CLIP.HeaderText = ""
        Me.ColFUNC2CLIP.Name = "ColFUNC2CLIP"
        Me.ColFUNC2CLIP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC2CLIP.Width = 40
        '
        '_dgvARTICOLIVARIANTI
        '
        Me._dgvARTICOLIVARIANTI.AllowUserToAddRows = False
        Me._dgvARTICOLIVARIANTI.AllowUserToDeleteRows = False
        Me._dgvARTICOLIVARIANTI.AllowUserToResizeColumns = False
        Me._dgvARTICOLIVARIANTI.AllowUserToResizeRows = False
        Me._dgvARTICOLIVARIANTI.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvARTICOLIVARIANTI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvARTICOLIVARIANTI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me._dgvARTICOLIVARIANTI.ColumnHeadersHeight = 45
        Me._dgvARTICOLIVARIANTI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me._dgvARTICOLIVARIANTI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCODICEARTICOLO, Me.ColARTICOLO, Me.ColCodArtFor, Me.ColCODICEVARIANTE, Me.ColFUNCADD, Me.ColVARIANTE, Me.ColFUNC1, Me.ColFUNC2})
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvARTICOLIVARIANTI.DefaultCellStyle = DataGridViewCellStyle31
        Me._dgvARTICOLIVARIANTI.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me._dgvARTICOLIVARIANTI.Location = New System.Drawing.Point(12, 103)
        Me._dgvARTICOLIVARIANTI.MultiSelect = False
        Me._dgvARTICOLIVARIANTI.Name = "_dgvARTICOLIVARIANTI"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvARTICOLIVARIANTI.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me._dgvARTICOLIVARIANTI.RowHeadersVisible = False
        Me._dgvARTICOLIVARIANTI.RowTemplate.Height = 30
        Me._dgvARTICOLIVARIANTI.RowTemplate.ReadOnly = True
        Me._dgvARTICOLIVARIANTI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvARTICOLIVARIANTI.Size = New System.Drawing.Size(451, 516)
        Me._dgvARTICOLIVARIANTI.TabIndex = 4
        '
        'ColCODICEARTICOLO
        '
        Me.ColCODICEARTICOLO.DataPropertyName = "CODICE"
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCODICEARTICOLO.DefaultCellStyle = DataGridViewCellStyle35
        Me.ColCODICEARTICOLO.HeaderText = "Cod Articolo"
        Me.ColCODICEARTICOLO.Name = "ColCODICEARTICOLO"
        Me.ColCODICEARTICOLO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColCODICEARTICOLO.Visible = False
        Me.ColCODICEARTICOLO.Width = 40
        '
        'ColARTICOLO
        '
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.Color.Black
        Me.ColARTICOLO.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColARTICOLO.HeaderText = "ARTICOLO"
        Me.ColARTICOLO.MaxInputLength = 200
        Me.ColARTICOLO.Name = "ColARTICOLO"
        Me.ColARTICOLO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColARTICOLO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColARTICOLO.Width = 120
        '
        'ColCodArtFor
        '
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCodArtFor.DefaultCellStyle = DataGridViewCellStyle39
        Me.ColCodArtFor.HeaderText = "Cod Art For"
        Me.ColCodArtFor.Name = "ColCodArtFor"
        Me.ColCodArtFor.ReadOnly = True
        Me.ColCodArtFor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCodArtFor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColCodArtFor.Width = 50
        '
        'ColCODICEVARIANTE
        '
        Me.ColCODICEVARIANTE.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCODICEVARIANTE.DefaultCellStyle = DataGridViewCellStyle41
        Me.ColCODICEVARIANTE.HeaderText = "Cod Variante"
        Me.ColCODICEVARIANTE.Name = "ColCODICEVARIANTE"
        Me.ColCODICEVARIANTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColCODICEVARIANTE.Visible = False
        Me.ColCODICEVARIANTE.Width = 40
        '
        'ColFUNCADD
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Green
        Me.ColFUNCADD.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColFUNCADD.HeaderText = ""
        Me.ColFUNCADD.Name = "ColFUNCADD"
        Me.ColFUNCADD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNCADD.Width = 40
        '
        'ColVARIANTE
        '
        Me.ColVARIANTE.DataPropertyName = "QTAINUDMASFUSO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.ColVARIANTE.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColVARIANTE.HeaderText = "VARIANTE"
        Me.ColVARIANTE.Name = "ColVARIANTE"
        Me.ColVARIANTE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColVARIANTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.ColVARIANTE.Width = 120
        '
        'ColFUNC1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Red
        Me.ColFUNC1.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColFUNC1.HeaderText = "(<=)"
        Me.ColFUNC1.Name = "ColFUNC1"
        Me.ColFUNC1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC1.Text = ""
        Me.ColFUNC1.Width = 40
        '
        'ColFUNC2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Blue
        Me.ColFUNC2.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColFUNC2.HeaderText = ""
        Me.ColFUNC2.Name = "ColFUNC2"
        Me.ColFUNC2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC2.Text = ""
        Me.ColFUNC2.Width = 40
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODICE"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 200
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn3.HeaderText = "Codice articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "QTAARTICOLOSFUSO"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantità articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ARTICOLOSFUSO"
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn5.HeaderText = "Articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CODICEARTICOLOASSOCIATO"
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn6.HeaderText = "Codice articolo associato"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ARTICOLOASSOCIATO"
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn7.HeaderText = "Articolo associato"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn7.Width = 120
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "P4"
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn8.HeaderText = "P4"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CODICEARTICOLOSFUSO"
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn9.HeaderText = "Codice articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "QTAARTICOLOSFUSO"
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn10.HeaderText = "Quantità articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "UDMAARTICOLOSFUSO"
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn11.HeaderText = "UDMA"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ARTICOLOSFUSO"
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn12.HeaderText = "Articolo sfuso consumato"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.[NotSortable]
        Me.DataGridViewTextBoxColumn12.Width = 120
        '
        'A046_AssociazioniVariantiArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(844, 631)
        Me.Controls.Add(Me._txtFiltro)
        Me.Controls.Add(Me._ckbCleanBeforePaste)
        Me.Controls.Add(Me._btnClearClipboard)
        Me.Controls.Add(Me._btnPASTEsuTuttoIlGruppoTouch)
        Me.Controls.Add(Me._btnPASTEsuTuttaLaCategoria)
        Me.Controls.Add(Me._btnPASTEsuTutti)
        Me.Controls.Add(Me._btnCopyFromClipboard)
        Me.Controls.Add(Me._btnCopyOnClipboard)
        Me.Controls.Add(Me._btnGestioneAssociazioni)
        Me.Controls.Add(Me._dgvCLIPBOARD)
        Me.Controls.Add(Me._lblCodiceDGW)
        Me.Controls.Add(Me._dgvARTICOLIVARIANTI)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._lblClipBoard)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A046_AssociazioniVariantiArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvCLIPBOARD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvARTICOLIVARIANTI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _dgvARTICOLIVARIANTI As Retail.DataGridViewPlus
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
    Friend WithEvents _dgvCLIPBOARD As Retail.DataGridViewPlus
    Friend WithEvents _btnGestioneAssociazioni As System.Windows.Forms.Button
    Friend WithEvents _btnCopyOnClipboard As System.Windows.Forms.Button
    Friend WithEvents _btnCopyFromClipboard As System.Windows.Forms.Button
    Friend WithEvents _btnPASTEsuTutti As System.Windows.Forms.Button
    Friend WithEvents _btnPASTEsuTuttaLaCategoria As System.Windows.Forms.Button
    Friend WithEvents _btnPASTEsuTuttoIlGruppoTouch As System.Windows.Forms.Button
    Friend WithEvents _lblClipBoard As System.Windows.Forms.Label
    Friend WithEvents _btnClearClipboard As System.Windows.Forms.Button
    Friend WithEvents _ckbCleanBeforePaste As System.Windows.Forms.CheckBox
    Friend WithEvents ColFUNC1CLIP As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCODICEVARIANTECLIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVARIANTECLIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFUNC2CLIP As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents _txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents ColCODICEARTICOLO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColARTICOLO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCodArtFor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCODICEVARIANTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFUNCADD As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColVARIANTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFUNC1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColFUNC2 As System.Windows.Forms.DataGridViewButtonColumn
End Class
