<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z031_SELRILIA_Stagioni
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblDENOMINAZIONE = New System.Windows.Forms.Label()
        Me._lblCODICE = New System.Windows.Forms.Label()
        Me._lblTEST = New System.Windows.Forms.Label()
        Me._txtRicerca = New System.Windows.Forms.TextBox()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._rdbBassaStagione = New System.Windows.Forms.RadioButton()
        Me._rdbMedioBassaStagione = New System.Windows.Forms.RadioButton()
        Me._rdbMediaStagione = New System.Windows.Forms.RadioButton()
        Me._rdbMedioAltaStagione = New System.Windows.Forms.RadioButton()
        Me._rdbAltaStagione = New System.Windows.Forms.RadioButton()
        Me._dgvStagioni = New System.Windows.Forms.DataGridView()
        Me.Col00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        CType(Me._dgvStagioni, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Text = "CONFIGURAZIONE DELLE STAGIONI"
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
        Me._btnChiudi.TabIndex = 12
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_rdbBassaStagione
        '
        Me._rdbBassaStagione.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbBassaStagione.BackColor = System.Drawing.Color.Green
        Me._rdbBassaStagione.Checked = True
        Me._rdbBassaStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbBassaStagione.ForeColor = System.Drawing.Color.White
        Me._rdbBassaStagione.Location = New System.Drawing.Point(12, 96)
        Me._rdbBassaStagione.Name = "_rdbBassaStagione"
        Me._rdbBassaStagione.Size = New System.Drawing.Size(163, 40)
        Me._rdbBassaStagione.TabIndex = 5
        Me._rdbBassaStagione.TabStop = True
        Me._rdbBassaStagione.Text = "● BASSA ●"
        Me._rdbBassaStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbBassaStagione.UseVisualStyleBackColor = False
        '
        '_rdbMedioBassaStagione
        '
        Me._rdbMedioBassaStagione.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbMedioBassaStagione.BackColor = System.Drawing.Color.LightGreen
        Me._rdbMedioBassaStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbMedioBassaStagione.ForeColor = System.Drawing.Color.Black
        Me._rdbMedioBassaStagione.Location = New System.Drawing.Point(181, 96)
        Me._rdbMedioBassaStagione.Name = "_rdbMedioBassaStagione"
        Me._rdbMedioBassaStagione.Size = New System.Drawing.Size(163, 40)
        Me._rdbMedioBassaStagione.TabIndex = 6
        Me._rdbMedioBassaStagione.Text = "MEDIO BASSA"
        Me._rdbMedioBassaStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbMedioBassaStagione.UseVisualStyleBackColor = False
        '
        '_rdbMediaStagione
        '
        Me._rdbMediaStagione.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbMediaStagione.BackColor = System.Drawing.Color.White
        Me._rdbMediaStagione.ForeColor = System.Drawing.Color.Black
        Me._rdbMediaStagione.Location = New System.Drawing.Point(350, 96)
        Me._rdbMediaStagione.Name = "_rdbMediaStagione"
        Me._rdbMediaStagione.Size = New System.Drawing.Size(168, 40)
        Me._rdbMediaStagione.TabIndex = 7
        Me._rdbMediaStagione.Text = "MEDIA"
        Me._rdbMediaStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbMediaStagione.UseVisualStyleBackColor = False
        '
        '_rdbMedioAltaStagione
        '
        Me._rdbMedioAltaStagione.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbMedioAltaStagione.BackColor = System.Drawing.Color.Pink
        Me._rdbMedioAltaStagione.ForeColor = System.Drawing.Color.Black
        Me._rdbMedioAltaStagione.Location = New System.Drawing.Point(524, 96)
        Me._rdbMedioAltaStagione.Name = "_rdbMedioAltaStagione"
        Me._rdbMedioAltaStagione.Size = New System.Drawing.Size(163, 40)
        Me._rdbMedioAltaStagione.TabIndex = 8
        Me._rdbMedioAltaStagione.Text = "MEDIO ALTA"
        Me._rdbMedioAltaStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbMedioAltaStagione.UseVisualStyleBackColor = False
        '
        '_rdbAltaStagione
        '
        Me._rdbAltaStagione.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbAltaStagione.BackColor = System.Drawing.Color.Red
        Me._rdbAltaStagione.ForeColor = System.Drawing.Color.White
        Me._rdbAltaStagione.Location = New System.Drawing.Point(693, 96)
        Me._rdbAltaStagione.Name = "_rdbAltaStagione"
        Me._rdbAltaStagione.Size = New System.Drawing.Size(163, 40)
        Me._rdbAltaStagione.TabIndex = 9
        Me._rdbAltaStagione.Text = "ALTA"
        Me._rdbAltaStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbAltaStagione.UseVisualStyleBackColor = False
        '
        '_dgvStagioni
        '
        Me._dgvStagioni.AllowUserToAddRows = False
        Me._dgvStagioni.AllowUserToDeleteRows = False
        Me._dgvStagioni.AllowUserToResizeColumns = False
        Me._dgvStagioni.AllowUserToResizeRows = False
        Me._dgvStagioni.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvStagioni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvStagioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvStagioni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col00, Me.Col01, Me.Col02, Me.Col03, Me.Col04, Me.Col05, Me.Col06, Me.Col07, Me.Col08, Me.Col09, Me.Col10, Me.Col11, Me.Col12, Me.Col13, Me.Col14, Me.Col15, Me.Col16, Me.Col17, Me.Col18, Me.Col19, Me.Col20, Me.Col21, Me.Col22, Me.Col23, Me.Col24, Me.Col25, Me.Col26, Me.Col27, Me.Col28, Me.Col29, Me.Col30, Me.Col31})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvStagioni.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvStagioni.Location = New System.Drawing.Point(12, 171)
        Me._dgvStagioni.MultiSelect = False
        Me._dgvStagioni.Name = "_dgvStagioni"
        Me._dgvStagioni.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvStagioni.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvStagioni.RowHeadersVisible = False
        Me._dgvStagioni.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._dgvStagioni.Size = New System.Drawing.Size(844, 281)
        Me._dgvStagioni.TabIndex = 10
        '
        'Col00
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Col00.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col00.HeaderText = ""
        Me.Col00.Name = "Col00"
        Me.Col00.ReadOnly = True
        Me.Col00.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col00.Width = 50
        '
        'Col01
        '
        Me.Col01.HeaderText = "1"
        Me.Col01.Name = "Col01"
        Me.Col01.ReadOnly = True
        Me.Col01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col01.Width = 25
        '
        'Col02
        '
        Me.Col02.HeaderText = "2"
        Me.Col02.Name = "Col02"
        Me.Col02.ReadOnly = True
        Me.Col02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col02.Width = 25
        '
        'Col03
        '
        Me.Col03.HeaderText = "3"
        Me.Col03.Name = "Col03"
        Me.Col03.ReadOnly = True
        Me.Col03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col03.Width = 25
        '
        'Col04
        '
        Me.Col04.HeaderText = "4"
        Me.Col04.Name = "Col04"
        Me.Col04.ReadOnly = True
        Me.Col04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col04.Width = 25
        '
        'Col05
        '
        Me.Col05.HeaderText = "5"
        Me.Col05.Name = "Col05"
        Me.Col05.ReadOnly = True
        Me.Col05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col05.Width = 25
        '
        'Col06
        '
        Me.Col06.HeaderText = "6"
        Me.Col06.Name = "Col06"
        Me.Col06.ReadOnly = True
        Me.Col06.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col06.Width = 25
        '
        'Col07
        '
        Me.Col07.HeaderText = "7"
        Me.Col07.Name = "Col07"
        Me.Col07.ReadOnly = True
        Me.Col07.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col07.Width = 25
        '
        'Col08
        '
        Me.Col08.HeaderText = "8"
        Me.Col08.Name = "Col08"
        Me.Col08.ReadOnly = True
        Me.Col08.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col08.Width = 25
        '
        'Col09
        '
        Me.Col09.HeaderText = "9"
        Me.Col09.Name = "Col09"
        Me.Col09.ReadOnly = True
        Me.Col09.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col09.Width = 25
        '
        'Col10
        '
        Me.Col10.HeaderText = "10"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col10.Width = 25
        '
        'Col11
        '
        Me.Col11.HeaderText = "11"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col11.Width = 25
        '
        'Col12
        '
        Me.Col12.HeaderText = "12"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col12.Width = 25
        '
        'Col13
        '
        Me.Col13.HeaderText = "13"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col13.Width = 25
        '
        'Col14
        '
        Me.Col14.HeaderText = "14"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col14.Width = 25
        '
        'Col15
        '
        Me.Col15.HeaderText = "15"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col15.Width = 25
        '
        'Col16
        '
        Me.Col16.HeaderText = "16"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col16.Width = 25
        '
        'Col17
        '
        Me.Col17.HeaderText = "17"
        Me.Col17.Name = "Col17"
        Me.Col17.ReadOnly = True
        Me.Col17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col17.Width = 25
        '
        'Col18
        '
        Me.Col18.HeaderText = "18"
        Me.Col18.Name = "Col18"
        Me.Col18.ReadOnly = True
        Me.Col18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col18.Width = 25
        '
        'Col19
        '
        Me.Col19.HeaderText = "19"
        Me.Col19.Name = "Col19"
        Me.Col19.ReadOnly = True
        Me.Col19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col19.Width = 25
        '
        'Col20
        '
        Me.Col20.HeaderText = "20"
        Me.Col20.Name = "Col20"
        Me.Col20.ReadOnly = True
        Me.Col20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col20.Width = 25
        '
        'Col21
        '
        Me.Col21.HeaderText = "21"
        Me.Col21.Name = "Col21"
        Me.Col21.ReadOnly = True
        Me.Col21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col21.Width = 25
        '
        'Col22
        '
        Me.Col22.HeaderText = "22"
        Me.Col22.Name = "Col22"
        Me.Col22.ReadOnly = True
        Me.Col22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col22.Width = 25
        '
        'Col23
        '
        Me.Col23.HeaderText = "23"
        Me.Col23.Name = "Col23"
        Me.Col23.ReadOnly = True
        Me.Col23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col23.Width = 25
        '
        'Col24
        '
        Me.Col24.HeaderText = "24"
        Me.Col24.Name = "Col24"
        Me.Col24.ReadOnly = True
        Me.Col24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col24.Width = 25
        '
        'Col25
        '
        Me.Col25.HeaderText = "25"
        Me.Col25.Name = "Col25"
        Me.Col25.ReadOnly = True
        Me.Col25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col25.Width = 25
        '
        'Col26
        '
        Me.Col26.HeaderText = "26"
        Me.Col26.Name = "Col26"
        Me.Col26.ReadOnly = True
        Me.Col26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col26.Width = 25
        '
        'Col27
        '
        Me.Col27.HeaderText = "27"
        Me.Col27.Name = "Col27"
        Me.Col27.ReadOnly = True
        Me.Col27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col27.Width = 25
        '
        'Col28
        '
        Me.Col28.HeaderText = "28"
        Me.Col28.Name = "Col28"
        Me.Col28.ReadOnly = True
        Me.Col28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col28.Width = 25
        '
        'Col29
        '
        Me.Col29.HeaderText = "29"
        Me.Col29.Name = "Col29"
        Me.Col29.ReadOnly = True
        Me.Col29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col29.Width = 25
        '
        'Col30
        '
        Me.Col30.HeaderText = "30"
        Me.Col30.Name = "Col30"
        Me.Col30.ReadOnly = True
        Me.Col30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col30.Width = 25
        '
        'Col31
        '
        Me.Col31.HeaderText = "31"
        Me.Col31.Name = "Col31"
        Me.Col31.ReadOnly = True
        Me.Col31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col31.Width = 25
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 480)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 11
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        'Z031_SELRILIA_Stagioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 526)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._dgvStagioni)
        Me.Controls.Add(Me._rdbAltaStagione)
        Me.Controls.Add(Me._rdbMedioAltaStagione)
        Me.Controls.Add(Me._rdbMediaStagione)
        Me.Controls.Add(Me._rdbMedioBassaStagione)
        Me.Controls.Add(Me._rdbBassaStagione)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblDENOMINAZIONE)
        Me.Controls.Add(Me._lblCODICE)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Z031_SELRILIA_Stagioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._dgvStagioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        CType(Me._dgvStagioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblDENOMINAZIONE As System.Windows.Forms.Label
    Friend WithEvents _lblCODICE As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _rdbBassaStagione As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbMedioBassaStagione As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbMediaStagione As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbMedioAltaStagione As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAltaStagione As System.Windows.Forms.RadioButton
    Friend WithEvents _dgvStagioni As System.Windows.Forms.DataGridView
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Col00 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col31 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
