<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A086_GestioneRemotaProdotti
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._bnEsci = New System.Windows.Forms.Button
        Me._dgvListaFiles = New System.Windows.Forms.DataGridView
        Me._lblListaFiles = New System.Windows.Forms.Label
        Me._lblDettaglioFile = New System.Windows.Forms.Label
        Me._dgvDettaglioFile = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._cmbListaGruppi = New System.Windows.Forms.ComboBox
        Me._dgvCollegamenti = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me._tbGestione = New System.Windows.Forms.TabPage
        Me._txtProdotto = New System.Windows.Forms.TextBox
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView
        Me._tbLog = New System.Windows.Forms.TabPage
        Me._dgvLogGenerale = New System.Windows.Forms.DataGridView
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        CType(Me._dgvListaFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvDettaglioFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvCollegamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me._tbGestione.SuspendLayout()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbLog.SuspendLayout()
        CType(Me._dgvLogGenerale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 253
        Me.Label1.Text = "Gruppo di Appartenenza"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(275, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 255
        Me.Label2.Text = "Prodotto da collegare"
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(402, 556)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(152, 45)
        Me._bnEsci.TabIndex = 256
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_dgvListaFiles
        '
        Me._dgvListaFiles.AllowUserToAddRows = False
        Me._dgvListaFiles.AllowUserToDeleteRows = False
        Me._dgvListaFiles.AllowUserToResizeColumns = False
        Me._dgvListaFiles.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me._dgvListaFiles.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvListaFiles.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgvListaFiles.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvListaFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgvListaFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvListaFiles.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvListaFiles.GridColor = System.Drawing.Color.DarkGray
        Me._dgvListaFiles.Location = New System.Drawing.Point(6, 225)
        Me._dgvListaFiles.Name = "_dgvListaFiles"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvListaFiles.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvListaFiles.RowHeadersVisible = False
        Me._dgvListaFiles.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvListaFiles.RowTemplate.Height = 35
        Me._dgvListaFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvListaFiles.ShowEditingIcon = False
        Me._dgvListaFiles.Size = New System.Drawing.Size(528, 116)
        Me._dgvListaFiles.TabIndex = 301
        '
        '_lblListaFiles
        '
        Me._lblListaFiles.AutoSize = True
        Me._lblListaFiles.ForeColor = System.Drawing.Color.White
        Me._lblListaFiles.Location = New System.Drawing.Point(4, 207)
        Me._lblListaFiles.Name = "_lblListaFiles"
        Me._lblListaFiles.Size = New System.Drawing.Size(82, 13)
        Me._lblListaFiles.TabIndex = 302
        Me._lblListaFiles.Text = "Lista Operazioni"
        '
        '_lblDettaglioFile
        '
        Me._lblDettaglioFile.AutoSize = True
        Me._lblDettaglioFile.ForeColor = System.Drawing.Color.White
        Me._lblDettaglioFile.Location = New System.Drawing.Point(7, 346)
        Me._lblDettaglioFile.Name = "_lblDettaglioFile"
        Me._lblDettaglioFile.Size = New System.Drawing.Size(106, 13)
        Me._lblDettaglioFile.TabIndex = 304
        Me._lblDettaglioFile.Text = "Dettaglio Operazione"
        '
        '_dgvDettaglioFile
        '
        Me._dgvDettaglioFile.AllowUserToAddRows = False
        Me._dgvDettaglioFile.AllowUserToDeleteRows = False
        Me._dgvDettaglioFile.AllowUserToResizeColumns = False
        Me._dgvDettaglioFile.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me._dgvDettaglioFile.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgvDettaglioFile.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgvDettaglioFile.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDettaglioFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvDettaglioFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvDettaglioFile.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgvDettaglioFile.GridColor = System.Drawing.Color.DarkGray
        Me._dgvDettaglioFile.Location = New System.Drawing.Point(8, 365)
        Me._dgvDettaglioFile.Name = "_dgvDettaglioFile"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDettaglioFile.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgvDettaglioFile.RowHeadersVisible = False
        Me._dgvDettaglioFile.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvDettaglioFile.RowTemplate.Height = 35
        Me._dgvDettaglioFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvDettaglioFile.ShowEditingIcon = False
        Me._dgvDettaglioFile.Size = New System.Drawing.Size(528, 151)
        Me._dgvDettaglioFile.TabIndex = 303
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(6, 193)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 10)
        Me.GroupBox1.TabIndex = 305
        Me.GroupBox1.TabStop = False
        '
        '_cmbListaGruppi
        '
        Me._cmbListaGruppi.BackColor = System.Drawing.Color.White
        Me._cmbListaGruppi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaGruppi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaGruppi.FormattingEnabled = True
        Me._cmbListaGruppi.Location = New System.Drawing.Point(6, 28)
        Me._cmbListaGruppi.Name = "_cmbListaGruppi"
        Me._cmbListaGruppi.Size = New System.Drawing.Size(268, 23)
        Me._cmbListaGruppi.TabIndex = 1
        '
        '_dgvCollegamenti
        '
        Me._dgvCollegamenti.AllowUserToAddRows = False
        Me._dgvCollegamenti.AllowUserToDeleteRows = False
        Me._dgvCollegamenti.AllowUserToResizeColumns = False
        Me._dgvCollegamenti.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        Me._dgvCollegamenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me._dgvCollegamenti.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgvCollegamenti.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCollegamenti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me._dgvCollegamenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvCollegamenti.DefaultCellStyle = DataGridViewCellStyle11
        Me._dgvCollegamenti.GridColor = System.Drawing.Color.DarkGray
        Me._dgvCollegamenti.Location = New System.Drawing.Point(6, 82)
        Me._dgvCollegamenti.Name = "_dgvCollegamenti"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvCollegamenti.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me._dgvCollegamenti.RowHeadersVisible = False
        Me._dgvCollegamenti.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvCollegamenti.RowTemplate.Height = 35
        Me._dgvCollegamenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvCollegamenti.ShowEditingIcon = False
        Me._dgvCollegamenti.Size = New System.Drawing.Size(528, 105)
        Me._dgvCollegamenti.TabIndex = 306
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(5, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 307
        Me.Label3.Text = "Associazioni"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(214, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 308
        Me.Label4.Text = "Operazioni Effettuate"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me._tbGestione)
        Me.TabControl1.Controls.Add(Me._tbLog)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(549, 545)
        Me.TabControl1.TabIndex = 309
        '
        '_tbGestione
        '
        Me._tbGestione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbGestione.Controls.Add(Me._dgv_ListaXDescrizione)
        Me._tbGestione.Controls.Add(Me._dgvCollegamenti)
        Me._tbGestione.Controls.Add(Me._txtProdotto)
        Me._tbGestione.Controls.Add(Me._cmbListaGruppi)
        Me._tbGestione.Controls.Add(Me._lblDettaglioFile)
        Me._tbGestione.Controls.Add(Me.Label4)
        Me._tbGestione.Controls.Add(Me._dgvDettaglioFile)
        Me._tbGestione.Controls.Add(Me.Label1)
        Me._tbGestione.Controls.Add(Me._lblListaFiles)
        Me._tbGestione.Controls.Add(Me.GroupBox1)
        Me._tbGestione.Controls.Add(Me._dgvListaFiles)
        Me._tbGestione.Controls.Add(Me.Label3)
        Me._tbGestione.Controls.Add(Me.Label2)
        Me._tbGestione.Location = New System.Drawing.Point(4, 22)
        Me._tbGestione.Name = "_tbGestione"
        Me._tbGestione.Padding = New System.Windows.Forms.Padding(3)
        Me._tbGestione.Size = New System.Drawing.Size(541, 519)
        Me._tbGestione.TabIndex = 0
        Me._tbGestione.Text = "Gestione"
        Me._tbGestione.UseVisualStyleBackColor = True
        '
        '_txtProdotto
        '
        Me._txtProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtProdotto.Location = New System.Drawing.Point(278, 28)
        Me._txtProdotto.Name = "_txtProdotto"
        Me._txtProdotto.Size = New System.Drawing.Size(256, 21)
        Me._txtProdotto.TabIndex = 309
        '
        '_dgv_ListaXDescrizione
        '
        Me._dgv_ListaXDescrizione.AllowUserToAddRows = False
        Me._dgv_ListaXDescrizione.AllowUserToDeleteRows = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeColumns = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeRows = False
        Me._dgv_ListaXDescrizione.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXDescrizione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXDescrizione.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(278, 50)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(256, 115)
        Me._dgv_ListaXDescrizione.TabIndex = 310
        Me._dgv_ListaXDescrizione.Visible = False
        '
        '_tbLog
        '
        Me._tbLog.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbLog.Controls.Add(Me._dgvLogGenerale)
        Me._tbLog.Location = New System.Drawing.Point(4, 22)
        Me._tbLog.Name = "_tbLog"
        Me._tbLog.Padding = New System.Windows.Forms.Padding(3)
        Me._tbLog.Size = New System.Drawing.Size(541, 519)
        Me._tbLog.TabIndex = 1
        Me._tbLog.Text = "Log Operazioni"
        Me._tbLog.UseVisualStyleBackColor = True
        '
        '_dgvLogGenerale
        '
        Me._dgvLogGenerale.AllowUserToAddRows = False
        Me._dgvLogGenerale.AllowUserToDeleteRows = False
        Me._dgvLogGenerale.AllowUserToResizeColumns = False
        Me._dgvLogGenerale.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        Me._dgvLogGenerale.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me._dgvLogGenerale.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgvLogGenerale.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvLogGenerale.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me._dgvLogGenerale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvLogGenerale.DefaultCellStyle = DataGridViewCellStyle15
        Me._dgvLogGenerale.GridColor = System.Drawing.Color.DarkGray
        Me._dgvLogGenerale.Location = New System.Drawing.Point(7, 6)
        Me._dgvLogGenerale.Name = "_dgvLogGenerale"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvLogGenerale.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me._dgvLogGenerale.RowHeadersVisible = False
        Me._dgvLogGenerale.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgvLogGenerale.RowTemplate.Height = 35
        Me._dgvLogGenerale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvLogGenerale.ShowEditingIcon = False
        Me._dgvLogGenerale.Size = New System.Drawing.Size(528, 507)
        Me._dgvLogGenerale.TabIndex = 304
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        'A086_GestioneRemotaProdotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(560, 604)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A086_GestioneRemotaProdotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Gestione Remota Prodotti"
        CType(Me._dgvListaFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvDettaglioFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvCollegamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me._tbGestione.ResumeLayout(False)
        Me._tbGestione.PerformLayout()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbLog.ResumeLayout(False)
        CType(Me._dgvLogGenerale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _dgvListaFiles As System.Windows.Forms.DataGridView
    Friend WithEvents _lblListaFiles As System.Windows.Forms.Label
    Friend WithEvents _lblDettaglioFile As System.Windows.Forms.Label
    Friend WithEvents _dgvDettaglioFile As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbListaGruppi As System.Windows.Forms.ComboBox
    Friend WithEvents _dgvCollegamenti As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents _tbGestione As System.Windows.Forms.TabPage
    Friend WithEvents _tbLog As System.Windows.Forms.TabPage
    Friend WithEvents _dgvLogGenerale As System.Windows.Forms.DataGridView
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _txtProdotto As System.Windows.Forms.TextBox
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
End Class
