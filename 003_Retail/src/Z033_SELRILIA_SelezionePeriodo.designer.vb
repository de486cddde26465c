<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z033_SELRILIA_SelezionePeriodo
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Per l'impostazione può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._btnChiudi = New System.Windows.Forms.Button()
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
        Me._lblPeriodo = New System.Windows.Forms.Label()
        Me._lblDataCursore = New System.Windows.Forms.Label()
        Me._btnPerGiorni = New System.Windows.Forms.Button()
        Me._btnOggi = New System.Windows.Forms.Button()
        Me._btnX1 = New System.Windows.Forms.Button()
        Me._btnX2 = New System.Windows.Forms.Button()
        Me._btnX3 = New System.Windows.Forms.Button()
        Me._btnX4 = New System.Windows.Forms.Button()
        Me._btnX5 = New System.Windows.Forms.Button()
        Me._btnX6 = New System.Windows.Forms.Button()
        Me._btnX7 = New System.Windows.Forms.Button()
        Me._btnX8 = New System.Windows.Forms.Button()
        Me._btnX9 = New System.Windows.Forms.Button()
        Me._btnX0 = New System.Windows.Forms.Button()
        Me._btnRET = New System.Windows.Forms.Button()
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
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._btnDomani = New System.Windows.Forms.Button()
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
        Me._lblTitolo.Size = New System.Drawing.Size(920, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "SELEZIONE DEL PERIODO"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(850, 624)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 19
        Me._btnChiudi.Text = "CONFERMA"
        Me._btnChiudi.UseVisualStyleBackColor = False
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvStagioni.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvStagioni.Location = New System.Drawing.Point(12, 97)
        Me._dgvStagioni.MultiSelect = False
        Me._dgvStagioni.Name = "_dgvStagioni"
        Me._dgvStagioni.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvStagioni.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvStagioni.RowHeadersVisible = False
        Me._dgvStagioni.RowTemplate.Height = 40
        Me._dgvStagioni.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._dgvStagioni.Size = New System.Drawing.Size(918, 475)
        Me._dgvStagioni.TabIndex = 3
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
        Me.Col00.Width = 65
        '
        'Col01
        '
        Me.Col01.HeaderText = "1"
        Me.Col01.Name = "Col01"
        Me.Col01.ReadOnly = True
        Me.Col01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col01.Width = 27
        '
        'Col02
        '
        Me.Col02.HeaderText = "2"
        Me.Col02.Name = "Col02"
        Me.Col02.ReadOnly = True
        Me.Col02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col02.Width = 27
        '
        'Col03
        '
        Me.Col03.HeaderText = "3"
        Me.Col03.Name = "Col03"
        Me.Col03.ReadOnly = True
        Me.Col03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col03.Width = 27
        '
        'Col04
        '
        Me.Col04.HeaderText = "4"
        Me.Col04.Name = "Col04"
        Me.Col04.ReadOnly = True
        Me.Col04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col04.Width = 27
        '
        'Col05
        '
        Me.Col05.HeaderText = "5"
        Me.Col05.Name = "Col05"
        Me.Col05.ReadOnly = True
        Me.Col05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col05.Width = 27
        '
        'Col06
        '
        Me.Col06.HeaderText = "6"
        Me.Col06.Name = "Col06"
        Me.Col06.ReadOnly = True
        Me.Col06.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col06.Width = 27
        '
        'Col07
        '
        Me.Col07.HeaderText = "7"
        Me.Col07.Name = "Col07"
        Me.Col07.ReadOnly = True
        Me.Col07.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col07.Width = 27
        '
        'Col08
        '
        Me.Col08.HeaderText = "8"
        Me.Col08.Name = "Col08"
        Me.Col08.ReadOnly = True
        Me.Col08.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col08.Width = 27
        '
        'Col09
        '
        Me.Col09.HeaderText = "9"
        Me.Col09.Name = "Col09"
        Me.Col09.ReadOnly = True
        Me.Col09.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col09.Width = 27
        '
        'Col10
        '
        Me.Col10.HeaderText = "10"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col10.Width = 27
        '
        'Col11
        '
        Me.Col11.HeaderText = "11"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col11.Width = 27
        '
        'Col12
        '
        Me.Col12.HeaderText = "12"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col12.Width = 27
        '
        'Col13
        '
        Me.Col13.HeaderText = "13"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col13.Width = 27
        '
        'Col14
        '
        Me.Col14.HeaderText = "14"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col14.Width = 27
        '
        'Col15
        '
        Me.Col15.HeaderText = "15"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col15.Width = 27
        '
        'Col16
        '
        Me.Col16.HeaderText = "16"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col16.Width = 27
        '
        'Col17
        '
        Me.Col17.HeaderText = "17"
        Me.Col17.Name = "Col17"
        Me.Col17.ReadOnly = True
        Me.Col17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col17.Width = 27
        '
        'Col18
        '
        Me.Col18.HeaderText = "18"
        Me.Col18.Name = "Col18"
        Me.Col18.ReadOnly = True
        Me.Col18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col18.Width = 27
        '
        'Col19
        '
        Me.Col19.HeaderText = "19"
        Me.Col19.Name = "Col19"
        Me.Col19.ReadOnly = True
        Me.Col19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col19.Width = 27
        '
        'Col20
        '
        Me.Col20.HeaderText = "20"
        Me.Col20.Name = "Col20"
        Me.Col20.ReadOnly = True
        Me.Col20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col20.Width = 27
        '
        'Col21
        '
        Me.Col21.HeaderText = "21"
        Me.Col21.Name = "Col21"
        Me.Col21.ReadOnly = True
        Me.Col21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col21.Width = 27
        '
        'Col22
        '
        Me.Col22.HeaderText = "22"
        Me.Col22.Name = "Col22"
        Me.Col22.ReadOnly = True
        Me.Col22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col22.Width = 27
        '
        'Col23
        '
        Me.Col23.HeaderText = "23"
        Me.Col23.Name = "Col23"
        Me.Col23.ReadOnly = True
        Me.Col23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col23.Width = 27
        '
        'Col24
        '
        Me.Col24.HeaderText = "24"
        Me.Col24.Name = "Col24"
        Me.Col24.ReadOnly = True
        Me.Col24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col24.Width = 27
        '
        'Col25
        '
        Me.Col25.HeaderText = "25"
        Me.Col25.Name = "Col25"
        Me.Col25.ReadOnly = True
        Me.Col25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col25.Width = 27
        '
        'Col26
        '
        Me.Col26.HeaderText = "26"
        Me.Col26.Name = "Col26"
        Me.Col26.ReadOnly = True
        Me.Col26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col26.Width = 27
        '
        'Col27
        '
        Me.Col27.HeaderText = "27"
        Me.Col27.Name = "Col27"
        Me.Col27.ReadOnly = True
        Me.Col27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col27.Width = 27
        '
        'Col28
        '
        Me.Col28.HeaderText = "28"
        Me.Col28.Name = "Col28"
        Me.Col28.ReadOnly = True
        Me.Col28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col28.Width = 27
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
        Me.Col30.Width = 27
        '
        'Col31
        '
        Me.Col31.HeaderText = "31"
        Me.Col31.Name = "Col31"
        Me.Col31.ReadOnly = True
        Me.Col31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col31.Width = 27
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 624)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 15
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblPeriodo
        '
        Me._lblPeriodo.BackColor = System.Drawing.Color.Blue
        Me._lblPeriodo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeriodo.ForeColor = System.Drawing.Color.White
        Me._lblPeriodo.Location = New System.Drawing.Point(12, 52)
        Me._lblPeriodo.Name = "_lblPeriodo"
        Me._lblPeriodo.Size = New System.Drawing.Size(920, 38)
        Me._lblPeriodo.TabIndex = 2
        Me._lblPeriodo.Text = "Dal ... al ..."
        Me._lblPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDataCursore
        '
        Me._lblDataCursore.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDataCursore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataCursore.ForeColor = System.Drawing.Color.Black
        Me._lblDataCursore.Location = New System.Drawing.Point(703, 15)
        Me._lblDataCursore.Name = "_lblDataCursore"
        Me._lblDataCursore.Size = New System.Drawing.Size(214, 28)
        Me._lblDataCursore.TabIndex = 1
        Me._lblDataCursore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnPerGiorni
        '
        Me._btnPerGiorni.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPerGiorni.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPerGiorni.ForeColor = System.Drawing.Color.Blue
        Me._btnPerGiorni.Location = New System.Drawing.Point(475, 624)
        Me._btnPerGiorni.Name = "_btnPerGiorni"
        Me._btnPerGiorni.Size = New System.Drawing.Size(144, 40)
        Me._btnPerGiorni.TabIndex = 17
        Me._btnPerGiorni.Text = "PER GIORNI..."
        Me._btnPerGiorni.UseVisualStyleBackColor = False
        '
        '_btnOggi
        '
        Me._btnOggi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnOggi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnOggi.ForeColor = System.Drawing.Color.Blue
        Me._btnOggi.Location = New System.Drawing.Point(325, 624)
        Me._btnOggi.Name = "_btnOggi"
        Me._btnOggi.Size = New System.Drawing.Size(144, 40)
        Me._btnOggi.TabIndex = 16
        Me._btnOggi.Text = "OGGI"
        Me._btnOggi.UseVisualStyleBackColor = False
        '
        '_btnX1
        '
        Me._btnX1.BackColor = System.Drawing.Color.Silver
        Me._btnX1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX1.ForeColor = System.Drawing.Color.Blue
        Me._btnX1.Location = New System.Drawing.Point(12, 578)
        Me._btnX1.Name = "_btnX1"
        Me._btnX1.Size = New System.Drawing.Size(78, 40)
        Me._btnX1.TabIndex = 4
        Me._btnX1.Text = "x 1"
        Me._btnX1.UseVisualStyleBackColor = False
        '
        '_btnX2
        '
        Me._btnX2.BackColor = System.Drawing.Color.Silver
        Me._btnX2.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX2.ForeColor = System.Drawing.Color.Blue
        Me._btnX2.Location = New System.Drawing.Point(96, 578)
        Me._btnX2.Name = "_btnX2"
        Me._btnX2.Size = New System.Drawing.Size(78, 40)
        Me._btnX2.TabIndex = 5
        Me._btnX2.Text = "x 2"
        Me._btnX2.UseVisualStyleBackColor = False
        '
        '_btnX3
        '
        Me._btnX3.BackColor = System.Drawing.Color.Silver
        Me._btnX3.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX3.ForeColor = System.Drawing.Color.Blue
        Me._btnX3.Location = New System.Drawing.Point(180, 578)
        Me._btnX3.Name = "_btnX3"
        Me._btnX3.Size = New System.Drawing.Size(78, 40)
        Me._btnX3.TabIndex = 6
        Me._btnX3.Text = "x 3"
        Me._btnX3.UseVisualStyleBackColor = False
        '
        '_btnX4
        '
        Me._btnX4.BackColor = System.Drawing.Color.Silver
        Me._btnX4.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX4.ForeColor = System.Drawing.Color.Blue
        Me._btnX4.Location = New System.Drawing.Point(264, 578)
        Me._btnX4.Name = "_btnX4"
        Me._btnX4.Size = New System.Drawing.Size(78, 40)
        Me._btnX4.TabIndex = 7
        Me._btnX4.Text = "x 4"
        Me._btnX4.UseVisualStyleBackColor = False
        '
        '_btnX5
        '
        Me._btnX5.BackColor = System.Drawing.Color.Silver
        Me._btnX5.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX5.ForeColor = System.Drawing.Color.Blue
        Me._btnX5.Location = New System.Drawing.Point(348, 578)
        Me._btnX5.Name = "_btnX5"
        Me._btnX5.Size = New System.Drawing.Size(78, 40)
        Me._btnX5.TabIndex = 8
        Me._btnX5.Text = "x 5"
        Me._btnX5.UseVisualStyleBackColor = False
        '
        '_btnX6
        '
        Me._btnX6.BackColor = System.Drawing.Color.Silver
        Me._btnX6.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX6.ForeColor = System.Drawing.Color.Blue
        Me._btnX6.Location = New System.Drawing.Point(432, 578)
        Me._btnX6.Name = "_btnX6"
        Me._btnX6.Size = New System.Drawing.Size(78, 40)
        Me._btnX6.TabIndex = 9
        Me._btnX6.Text = "x 6"
        Me._btnX6.UseVisualStyleBackColor = False
        '
        '_btnX7
        '
        Me._btnX7.BackColor = System.Drawing.Color.Silver
        Me._btnX7.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX7.ForeColor = System.Drawing.Color.Blue
        Me._btnX7.Location = New System.Drawing.Point(516, 578)
        Me._btnX7.Name = "_btnX7"
        Me._btnX7.Size = New System.Drawing.Size(78, 40)
        Me._btnX7.TabIndex = 10
        Me._btnX7.Text = "x 7"
        Me._btnX7.UseVisualStyleBackColor = False
        '
        '_btnX8
        '
        Me._btnX8.BackColor = System.Drawing.Color.Silver
        Me._btnX8.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX8.ForeColor = System.Drawing.Color.Blue
        Me._btnX8.Location = New System.Drawing.Point(600, 578)
        Me._btnX8.Name = "_btnX8"
        Me._btnX8.Size = New System.Drawing.Size(78, 40)
        Me._btnX8.TabIndex = 11
        Me._btnX8.Text = "x 8"
        Me._btnX8.UseVisualStyleBackColor = False
        '
        '_btnX9
        '
        Me._btnX9.BackColor = System.Drawing.Color.Silver
        Me._btnX9.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX9.ForeColor = System.Drawing.Color.Blue
        Me._btnX9.Location = New System.Drawing.Point(684, 578)
        Me._btnX9.Name = "_btnX9"
        Me._btnX9.Size = New System.Drawing.Size(78, 40)
        Me._btnX9.TabIndex = 12
        Me._btnX9.Text = "x 9"
        Me._btnX9.UseVisualStyleBackColor = False
        '
        '_btnX0
        '
        Me._btnX0.BackColor = System.Drawing.Color.Silver
        Me._btnX0.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnX0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnX0.ForeColor = System.Drawing.Color.Blue
        Me._btnX0.Location = New System.Drawing.Point(768, 578)
        Me._btnX0.Name = "_btnX0"
        Me._btnX0.Size = New System.Drawing.Size(78, 40)
        Me._btnX0.TabIndex = 13
        Me._btnX0.Text = "x 0"
        Me._btnX0.UseVisualStyleBackColor = False
        Me._btnX0.Visible = False
        '
        '_btnRET
        '
        Me._btnRET.BackColor = System.Drawing.Color.Silver
        Me._btnRET.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRET.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRET.ForeColor = System.Drawing.Color.Blue
        Me._btnRET.Location = New System.Drawing.Point(852, 578)
        Me._btnRET.Name = "_btnRET"
        Me._btnRET.Size = New System.Drawing.Size(78, 40)
        Me._btnRET.TabIndex = 14
        Me._btnRET.Text = "◄"
        Me._btnRET.UseVisualStyleBackColor = False
        Me._btnRET.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 25
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "2"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 25
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 25
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "4"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 25
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "5"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 25
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "6"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 25
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "7"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 25
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "8"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 25
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "9"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 25
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "10"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 25
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "11"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 25
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "12"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 25
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "13"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 25
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "14"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 25
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "15"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 25
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "16"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 25
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "17"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 25
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "18"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 25
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "19"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 25
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "20"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 25
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "21"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 25
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "22"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Width = 25
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "23"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn24.Width = 25
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "24"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Width = 25
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "25"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn26.Width = 25
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "26"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn27.Width = 25
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "27"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn28.Width = 25
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "28"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 25
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "29"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 25
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "30"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 25
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "31"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 25
        '
        '_btnDomani
        '
        Me._btnDomani.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDomani.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDomani.ForeColor = System.Drawing.Color.Blue
        Me._btnDomani.Location = New System.Drawing.Point(625, 624)
        Me._btnDomani.Name = "_btnDomani"
        Me._btnDomani.Size = New System.Drawing.Size(144, 40)
        Me._btnDomani.TabIndex = 18
        Me._btnDomani.Text = "DOMANI"
        Me._btnDomani.UseVisualStyleBackColor = False
        '
        'Z033_SELRILIA_SelezionePeriodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(944, 676)
        Me.Controls.Add(Me._btnDomani)
        Me.Controls.Add(Me._btnRET)
        Me.Controls.Add(Me._btnX0)
        Me.Controls.Add(Me._btnX9)
        Me.Controls.Add(Me._btnX8)
        Me.Controls.Add(Me._btnX7)
        Me.Controls.Add(Me._btnX6)
        Me.Controls.Add(Me._btnX5)
        Me.Controls.Add(Me._btnX4)
        Me.Controls.Add(Me._btnX3)
        Me.Controls.Add(Me._btnX2)
        Me.Controls.Add(Me._btnX1)
        Me.Controls.Add(Me._btnOggi)
        Me.Controls.Add(Me._btnPerGiorni)
        Me.Controls.Add(Me._lblDataCursore)
        Me.Controls.Add(Me._lblPeriodo)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._dgvStagioni)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Z033_SELRILIA_SelezionePeriodo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._dgvStagioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        CType(Me._dgvStagioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _dgvStagioni As System.Windows.Forms.DataGridView
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents _lblDataCursore As System.Windows.Forms.Label
    Friend WithEvents _btnPerGiorni As System.Windows.Forms.Button
    Friend WithEvents _btnOggi As System.Windows.Forms.Button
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
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents _btnX1 As System.Windows.Forms.Button
    Friend WithEvents _btnX2 As System.Windows.Forms.Button
    Friend WithEvents _btnX3 As System.Windows.Forms.Button
    Friend WithEvents _btnX4 As System.Windows.Forms.Button
    Friend WithEvents _btnX5 As System.Windows.Forms.Button
    Friend WithEvents _btnX6 As System.Windows.Forms.Button
    Friend WithEvents _btnX7 As System.Windows.Forms.Button
    Friend WithEvents _btnX8 As System.Windows.Forms.Button
    Friend WithEvents _btnX9 As System.Windows.Forms.Button
    Friend WithEvents _btnX0 As System.Windows.Forms.Button
    Friend WithEvents _btnRET As System.Windows.Forms.Button
    Friend WithEvents _btnDomani As System.Windows.Forms.Button
End Class
