<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z032_SELRILIA_Prezzi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z032_SELRILIA_Prezzi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblDENOMINAZIONE = New System.Windows.Forms.Label()
        Me._lblCODICE = New System.Windows.Forms.Label()
        Me._lblTEST = New System.Windows.Forms.Label()
        Me._txtRicerca = New System.Windows.Forms.TextBox()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._rdbOmbrellone = New System.Windows.Forms.RadioButton()
        Me._rdbTenda = New System.Windows.Forms.RadioButton()
        Me._dgvPrezzi = New System.Windows.Forms.DataGridView()
        Me.Col00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._btnWizard = New System.Windows.Forms.Button()
        Me._btnPrezzoUnico = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._rdbCabina = New System.Windows.Forms.RadioButton()
        Me._rdbParcheggio = New System.Windows.Forms.RadioButton()
        Me._rdbSdraio = New System.Windows.Forms.RadioButton()
        Me._rdbSedia = New System.Windows.Forms.RadioButton()
        Me._rdbPoltrona = New System.Windows.Forms.RadioButton()
        CType(Me._dgvPrezzi, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Size = New System.Drawing.Size(844, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "CONFIGURAZIONE DEI PREZZI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDENOMINAZIONE
        '
        Me._lblDENOMINAZIONE.BackColor = System.Drawing.Color.Gold
        Me._lblDENOMINAZIONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDENOMINAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDENOMINAZIONE.Location = New System.Drawing.Point(294, 51)
        Me._lblDENOMINAZIONE.Name = "_lblDENOMINAZIONE"
        Me._lblDENOMINAZIONE.Size = New System.Drawing.Size(307, 23)
        Me._lblDENOMINAZIONE.TabIndex = 3
        Me._lblDENOMINAZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblDENOMINAZIONE.Visible = False
        '
        '_lblCODICE
        '
        Me._lblCODICE.BackColor = System.Drawing.Color.Salmon
        Me._lblCODICE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCODICE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCODICE.Location = New System.Drawing.Point(119, 51)
        Me._lblCODICE.Name = "_lblCODICE"
        Me._lblCODICE.Size = New System.Drawing.Size(169, 23)
        Me._lblCODICE.TabIndex = 2
        Me._lblCODICE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCODICE.Visible = False
        '
        '_lblTEST
        '
        Me._lblTEST.BackColor = System.Drawing.Color.YellowGreen
        Me._lblTEST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTEST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTEST.Location = New System.Drawing.Point(13, 51)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(100, 23)
        Me._lblTEST.TabIndex = 1
        Me._lblTEST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTEST.Visible = False
        '
        '_txtRicerca
        '
        Me._txtRicerca.BackColor = System.Drawing.Color.White
        Me._txtRicerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRicerca.ForeColor = System.Drawing.Color.Black
        Me._txtRicerca.Location = New System.Drawing.Point(607, 52)
        Me._txtRicerca.Name = "_txtRicerca"
        Me._txtRicerca.Size = New System.Drawing.Size(169, 22)
        Me._txtRicerca.TabIndex = 4
        Me._txtRicerca.Visible = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(776, 480)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 16
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_rdbOmbrellone
        '
        Me._rdbOmbrellone.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbOmbrellone.BackColor = System.Drawing.Color.White
        Me._rdbOmbrellone.BackgroundImage = CType(resources.GetObject("_rdbOmbrellone.BackgroundImage"), System.Drawing.Image)
        Me._rdbOmbrellone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbOmbrellone.Checked = True
        Me._rdbOmbrellone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbOmbrellone.ForeColor = System.Drawing.Color.Black
        Me._rdbOmbrellone.Location = New System.Drawing.Point(12, 63)
        Me._rdbOmbrellone.Name = "_rdbOmbrellone"
        Me._rdbOmbrellone.Size = New System.Drawing.Size(115, 40)
        Me._rdbOmbrellone.TabIndex = 5
        Me._rdbOmbrellone.TabStop = True
        Me._rdbOmbrellone.Text = "●            ●"
        Me._rdbOmbrellone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbOmbrellone.UseVisualStyleBackColor = False
        '
        '_rdbTenda
        '
        Me._rdbTenda.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbTenda.BackColor = System.Drawing.Color.Silver
        Me._rdbTenda.BackgroundImage = CType(resources.GetObject("_rdbTenda.BackgroundImage"), System.Drawing.Image)
        Me._rdbTenda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbTenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbTenda.ForeColor = System.Drawing.Color.Black
        Me._rdbTenda.Location = New System.Drawing.Point(133, 63)
        Me._rdbTenda.Name = "_rdbTenda"
        Me._rdbTenda.Size = New System.Drawing.Size(115, 40)
        Me._rdbTenda.TabIndex = 6
        Me._rdbTenda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbTenda.UseVisualStyleBackColor = False
        '
        '_dgvPrezzi
        '
        Me._dgvPrezzi.AllowUserToAddRows = False
        Me._dgvPrezzi.AllowUserToDeleteRows = False
        Me._dgvPrezzi.AllowUserToResizeColumns = False
        Me._dgvPrezzi.AllowUserToResizeRows = False
        Me._dgvPrezzi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPrezzi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvPrezzi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPrezzi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col00, Me.Col01, Me.Col02, Me.Col03, Me.Col04, Me.Col05})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPrezzi.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvPrezzi.Location = New System.Drawing.Point(181, 113)
        Me._dgvPrezzi.MultiSelect = False
        Me._dgvPrezzi.Name = "_dgvPrezzi"
        Me._dgvPrezzi.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPrezzi.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvPrezzi.RowHeadersVisible = False
        Me._dgvPrezzi.RowTemplate.Height = 70
        Me._dgvPrezzi.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._dgvPrezzi.Size = New System.Drawing.Size(675, 339)
        Me._dgvPrezzi.TabIndex = 12
        '
        'Col00
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Col00.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col00.HeaderText = ""
        Me.Col00.Name = "Col00"
        Me.Col00.ReadOnly = True
        Me.Col00.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col00.Width = 150
        '
        'Col01
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col01.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col01.HeaderText = "SETTORE 5"
        Me.Col01.Name = "Col01"
        Me.Col01.ReadOnly = True
        Me.Col01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col02
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col02.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col02.HeaderText = "SETTORE 4"
        Me.Col02.Name = "Col02"
        Me.Col02.ReadOnly = True
        Me.Col02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col03
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col03.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col03.HeaderText = "SETTORE 3"
        Me.Col03.Name = "Col03"
        Me.Col03.ReadOnly = True
        Me.Col03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col04
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col04.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col04.HeaderText = "SETTORE 2"
        Me.Col04.Name = "Col04"
        Me.Col04.ReadOnly = True
        Me.Col04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col05
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col05.DefaultCellStyle = DataGridViewCellStyle9
        Me.Col05.HeaderText = "SETTORE 1"
        Me.Col05.Name = "Col05"
        Me.Col05.ReadOnly = True
        Me.Col05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 480)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 15
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnWizard
        '
        Me._btnWizard.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnWizard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnWizard.ForeColor = System.Drawing.Color.Blue
        Me._btnWizard.Location = New System.Drawing.Point(12, 412)
        Me._btnWizard.Name = "_btnWizard"
        Me._btnWizard.Size = New System.Drawing.Size(162, 40)
        Me._btnWizard.TabIndex = 14
        Me._btnWizard.Text = "WIZARD PREZZI"
        Me._btnWizard.UseVisualStyleBackColor = False
        '
        '_btnPrezzoUnico
        '
        Me._btnPrezzoUnico.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrezzoUnico.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrezzoUnico.ForeColor = System.Drawing.Color.Blue
        Me._btnPrezzoUnico.Location = New System.Drawing.Point(12, 366)
        Me._btnPrezzoUnico.Name = "_btnPrezzoUnico"
        Me._btnPrezzoUnico.Size = New System.Drawing.Size(162, 40)
        Me._btnPrezzoUnico.TabIndex = 13
        Me._btnPrezzoUnico.Text = "PREZZO UNICO"
        Me._btnPrezzoUnico.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "SETTORE 5"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn3.HeaderText = "SETTORE 4"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn4.HeaderText = "SETTORE 3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn5.HeaderText = "SETTORE 2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn6.HeaderText = "SETTORE 1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '_rdbCabina
        '
        Me._rdbCabina.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbCabina.BackColor = System.Drawing.Color.Silver
        Me._rdbCabina.BackgroundImage = CType(resources.GetObject("_rdbCabina.BackgroundImage"), System.Drawing.Image)
        Me._rdbCabina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbCabina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbCabina.ForeColor = System.Drawing.Color.Black
        Me._rdbCabina.Location = New System.Drawing.Point(254, 63)
        Me._rdbCabina.Name = "_rdbCabina"
        Me._rdbCabina.Size = New System.Drawing.Size(115, 40)
        Me._rdbCabina.TabIndex = 7
        Me._rdbCabina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbCabina.UseVisualStyleBackColor = False
        '
        '_rdbParcheggio
        '
        Me._rdbParcheggio.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbParcheggio.BackColor = System.Drawing.Color.Silver
        Me._rdbParcheggio.BackgroundImage = CType(resources.GetObject("_rdbParcheggio.BackgroundImage"), System.Drawing.Image)
        Me._rdbParcheggio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbParcheggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbParcheggio.ForeColor = System.Drawing.Color.Black
        Me._rdbParcheggio.Location = New System.Drawing.Point(375, 63)
        Me._rdbParcheggio.Name = "_rdbParcheggio"
        Me._rdbParcheggio.Size = New System.Drawing.Size(115, 40)
        Me._rdbParcheggio.TabIndex = 8
        Me._rdbParcheggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbParcheggio.UseVisualStyleBackColor = False
        '
        '_rdbSdraio
        '
        Me._rdbSdraio.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbSdraio.BackColor = System.Drawing.Color.Silver
        Me._rdbSdraio.BackgroundImage = CType(resources.GetObject("_rdbSdraio.BackgroundImage"), System.Drawing.Image)
        Me._rdbSdraio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbSdraio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbSdraio.ForeColor = System.Drawing.Color.Black
        Me._rdbSdraio.Location = New System.Drawing.Point(496, 63)
        Me._rdbSdraio.Name = "_rdbSdraio"
        Me._rdbSdraio.Size = New System.Drawing.Size(115, 40)
        Me._rdbSdraio.TabIndex = 9
        Me._rdbSdraio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbSdraio.UseVisualStyleBackColor = False
        '
        '_rdbSedia
        '
        Me._rdbSedia.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbSedia.BackColor = System.Drawing.Color.Silver
        Me._rdbSedia.BackgroundImage = CType(resources.GetObject("_rdbSedia.BackgroundImage"), System.Drawing.Image)
        Me._rdbSedia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbSedia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbSedia.ForeColor = System.Drawing.Color.Black
        Me._rdbSedia.Location = New System.Drawing.Point(617, 63)
        Me._rdbSedia.Name = "_rdbSedia"
        Me._rdbSedia.Size = New System.Drawing.Size(115, 40)
        Me._rdbSedia.TabIndex = 10
        Me._rdbSedia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbSedia.UseVisualStyleBackColor = False
        '
        '_rdbPoltrona
        '
        Me._rdbPoltrona.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbPoltrona.BackColor = System.Drawing.Color.Silver
        Me._rdbPoltrona.BackgroundImage = CType(resources.GetObject("_rdbPoltrona.BackgroundImage"), System.Drawing.Image)
        Me._rdbPoltrona.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._rdbPoltrona.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbPoltrona.ForeColor = System.Drawing.Color.Black
        Me._rdbPoltrona.Location = New System.Drawing.Point(738, 63)
        Me._rdbPoltrona.Name = "_rdbPoltrona"
        Me._rdbPoltrona.Size = New System.Drawing.Size(115, 40)
        Me._rdbPoltrona.TabIndex = 11
        Me._rdbPoltrona.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbPoltrona.UseVisualStyleBackColor = False
        '
        'Z032_SELRILIA_Prezzi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 526)
        Me.Controls.Add(Me._rdbPoltrona)
        Me.Controls.Add(Me._rdbSedia)
        Me.Controls.Add(Me._rdbSdraio)
        Me.Controls.Add(Me._rdbParcheggio)
        Me.Controls.Add(Me._rdbCabina)
        Me.Controls.Add(Me._btnPrezzoUnico)
        Me.Controls.Add(Me._btnWizard)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._dgvPrezzi)
        Me.Controls.Add(Me._rdbTenda)
        Me.Controls.Add(Me._rdbOmbrellone)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblDENOMINAZIONE)
        Me.Controls.Add(Me._lblCODICE)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._dgvPrezzi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        CType(Me._dgvPrezzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblDENOMINAZIONE As System.Windows.Forms.Label
    Friend WithEvents _lblCODICE As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _rdbOmbrellone As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTenda As System.Windows.Forms.RadioButton
    Friend WithEvents _dgvPrezzi As System.Windows.Forms.DataGridView
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Col00 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _btnWizard As System.Windows.Forms.Button
    Friend WithEvents _btnPrezzoUnico As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _rdbCabina As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbParcheggio As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSdraio As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSedia As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbPoltrona As System.Windows.Forms.RadioButton
End Class
