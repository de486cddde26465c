<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A092_StampeStatistiche
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dgvListaAziende = New System.Windows.Forms.DataGridView()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnEsegui = New System.Windows.Forms.Button()
        Me._rbGiacenze = New System.Windows.Forms.RadioButton()
        Me._rbVendite = New System.Windows.Forms.RadioButton()
        Me._gbPeriodo = New System.Windows.Forms.GroupBox()
        Me._lblBoxMinFi = New System.Windows.Forms.Label()
        Me._lblBoxOraFi = New System.Windows.Forms.Label()
        Me._lblBoxMinIn = New System.Windows.Forms.Label()
        Me._lblBoxOraIn = New System.Windows.Forms.Label()
        Me._txtBoxMinFi = New System.Windows.Forms.MaskedTextBox()
        Me._txtBoxOraFi = New System.Windows.Forms.MaskedTextBox()
        Me._txtBoxMinIn = New System.Windows.Forms.MaskedTextBox()
        Me._txtBoxOraIn = New System.Windows.Forms.MaskedTextBox()
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker()
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker()
        Me._lblAlla = New System.Windows.Forms.Label()
        Me._lblAnalizzaDalla = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._rbCausali = New System.Windows.Forms.RadioButton()
        Me._rbCausale = New System.Windows.Forms.RadioButton()
        Me._rbMovimenti = New System.Windows.Forms.RadioButton()
        Me._chkSelezionaTutte = New System.Windows.Forms.CheckBox()
        Me._gbprodotti = New System.Windows.Forms.GroupBox()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._gb_Causali = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        CType(Me._dgvListaAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbPeriodo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._gbprodotti.SuspendLayout()
        Me._gb_Causali.SuspendLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dgvListaAziende
        '
        Me._dgvListaAziende.AllowUserToAddRows = False
        Me._dgvListaAziende.AllowUserToDeleteRows = False
        Me._dgvListaAziende.AllowUserToResizeColumns = False
        Me._dgvListaAziende.AllowUserToResizeRows = False
        Me._dgvListaAziende.BackgroundColor = System.Drawing.Color.White
        Me._dgvListaAziende.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgvListaAziende.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvListaAziende.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me._dgvListaAziende.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvListaAziende.ColumnHeadersVisible = False
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvListaAziende.DefaultCellStyle = DataGridViewCellStyle28
        Me._dgvListaAziende.GridColor = System.Drawing.Color.SteelBlue
        Me._dgvListaAziende.Location = New System.Drawing.Point(8, 28)
        Me._dgvListaAziende.MultiSelect = False
        Me._dgvListaAziende.Name = "_dgvListaAziende"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvListaAziende.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me._dgvListaAziende.RowHeadersVisible = False
        Me._dgvListaAziende.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgvListaAziende.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvListaAziende.Size = New System.Drawing.Size(193, 347)
        Me._dgvListaAziende.TabIndex = 254
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(603, 330)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 45)
        Me._bnAnnulla.TabIndex = 255
        Me._bnAnnulla.Text = "Esci"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEsegui
        '
        Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsegui.ForeColor = System.Drawing.Color.White
        Me._bnEsegui.Location = New System.Drawing.Point(207, 330)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(135, 45)
        Me._bnEsegui.TabIndex = 256
        Me._bnEsegui.Text = "Esegui Anteprima a Video"
        Me._bnEsegui.UseVisualStyleBackColor = False
        '
        '_rbGiacenze
        '
        Me._rbGiacenze.AutoSize = True
        Me._rbGiacenze.Location = New System.Drawing.Point(120, 24)
        Me._rbGiacenze.Name = "_rbGiacenze"
        Me._rbGiacenze.Size = New System.Drawing.Size(70, 17)
        Me._rbGiacenze.TabIndex = 258
        Me._rbGiacenze.Text = "Giacenze"
        Me._rbGiacenze.UseVisualStyleBackColor = True
        '
        '_rbVendite
        '
        Me._rbVendite.AutoSize = True
        Me._rbVendite.Checked = True
        Me._rbVendite.Location = New System.Drawing.Point(53, 24)
        Me._rbVendite.Name = "_rbVendite"
        Me._rbVendite.Size = New System.Drawing.Size(61, 17)
        Me._rbVendite.TabIndex = 257
        Me._rbVendite.TabStop = True
        Me._rbVendite.Text = "Vendite"
        Me._rbVendite.UseVisualStyleBackColor = True
        '
        '_gbPeriodo
        '
        Me._gbPeriodo.Controls.Add(Me._lblBoxMinFi)
        Me._gbPeriodo.Controls.Add(Me._lblBoxOraFi)
        Me._gbPeriodo.Controls.Add(Me._lblBoxMinIn)
        Me._gbPeriodo.Controls.Add(Me._lblBoxOraIn)
        Me._gbPeriodo.Controls.Add(Me._txtBoxMinFi)
        Me._gbPeriodo.Controls.Add(Me._txtBoxOraFi)
        Me._gbPeriodo.Controls.Add(Me._txtBoxMinIn)
        Me._gbPeriodo.Controls.Add(Me._txtBoxOraIn)
        Me._gbPeriodo.Controls.Add(Me._dtpAlladata)
        Me._gbPeriodo.Controls.Add(Me._dtpDalladata)
        Me._gbPeriodo.Controls.Add(Me._lblAlla)
        Me._gbPeriodo.Controls.Add(Me._lblAnalizzaDalla)
        Me._gbPeriodo.ForeColor = System.Drawing.Color.White
        Me._gbPeriodo.Location = New System.Drawing.Point(207, 2)
        Me._gbPeriodo.Name = "_gbPeriodo"
        Me._gbPeriodo.Size = New System.Drawing.Size(468, 84)
        Me._gbPeriodo.TabIndex = 259
        Me._gbPeriodo.TabStop = False
        Me._gbPeriodo.Text = "Periodo considerato :"
        '
        '_lblBoxMinFi
        '
        Me._lblBoxMinFi.AutoSize = True
        Me._lblBoxMinFi.Location = New System.Drawing.Point(383, 57)
        Me._lblBoxMinFi.Name = "_lblBoxMinFi"
        Me._lblBoxMinFi.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinFi.TabIndex = 10
        Me._lblBoxMinFi.Text = "min"
        '
        '_lblBoxOraFi
        '
        Me._lblBoxOraFi.AutoSize = True
        Me._lblBoxOraFi.Location = New System.Drawing.Point(303, 57)
        Me._lblBoxOraFi.Name = "_lblBoxOraFi"
        Me._lblBoxOraFi.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraFi.TabIndex = 8
        Me._lblBoxOraFi.Text = "ora"
        '
        '_lblBoxMinIn
        '
        Me._lblBoxMinIn.AutoSize = True
        Me._lblBoxMinIn.Location = New System.Drawing.Point(383, 26)
        Me._lblBoxMinIn.Name = "_lblBoxMinIn"
        Me._lblBoxMinIn.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinIn.TabIndex = 4
        Me._lblBoxMinIn.Text = "min"
        '
        '_lblBoxOraIn
        '
        Me._lblBoxOraIn.AutoSize = True
        Me._lblBoxOraIn.Location = New System.Drawing.Point(303, 26)
        Me._lblBoxOraIn.Name = "_lblBoxOraIn"
        Me._lblBoxOraIn.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraIn.TabIndex = 2
        Me._lblBoxOraIn.Text = "ora"
        '
        '_txtBoxMinFi
        '
        Me._txtBoxMinFi.Location = New System.Drawing.Point(412, 52)
        Me._txtBoxMinFi.Mask = "99"
        Me._txtBoxMinFi.Name = "_txtBoxMinFi"
        Me._txtBoxMinFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinFi.TabIndex = 11
        Me._txtBoxMinFi.Text = "59"
        Me._txtBoxMinFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraFi
        '
        Me._txtBoxOraFi.Location = New System.Drawing.Point(331, 53)
        Me._txtBoxOraFi.Mask = "99"
        Me._txtBoxOraFi.Name = "_txtBoxOraFi"
        Me._txtBoxOraFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraFi.TabIndex = 9
        Me._txtBoxOraFi.Text = "23"
        Me._txtBoxOraFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxMinIn
        '
        Me._txtBoxMinIn.Location = New System.Drawing.Point(412, 22)
        Me._txtBoxMinIn.Mask = "99"
        Me._txtBoxMinIn.Name = "_txtBoxMinIn"
        Me._txtBoxMinIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinIn.TabIndex = 5
        Me._txtBoxMinIn.Text = "00"
        Me._txtBoxMinIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraIn
        '
        Me._txtBoxOraIn.Location = New System.Drawing.Point(331, 22)
        Me._txtBoxOraIn.Mask = "99"
        Me._txtBoxOraIn.Name = "_txtBoxOraIn"
        Me._txtBoxOraIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraIn.TabIndex = 3
        Me._txtBoxOraIn.Text = "00"
        Me._txtBoxOraIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_dtpAlladata
        '
        Me._dtpAlladata.Location = New System.Drawing.Point(137, 51)
        Me._dtpAlladata.Name = "_dtpAlladata"
        Me._dtpAlladata.Size = New System.Drawing.Size(160, 20)
        Me._dtpAlladata.TabIndex = 7
        '
        '_dtpDalladata
        '
        Me._dtpDalladata.Location = New System.Drawing.Point(137, 21)
        Me._dtpDalladata.Name = "_dtpDalladata"
        Me._dtpDalladata.Size = New System.Drawing.Size(160, 20)
        Me._dtpDalladata.TabIndex = 1
        '
        '_lblAlla
        '
        Me._lblAlla.AutoSize = True
        Me._lblAlla.Location = New System.Drawing.Point(13, 55)
        Me._lblAlla.Name = "_lblAlla"
        Me._lblAlla.Size = New System.Drawing.Size(54, 13)
        Me._lblAlla.TabIndex = 6
        Me._lblAlla.Text = "Alla data :"
        '
        '_lblAnalizzaDalla
        '
        Me._lblAnalizzaDalla.AutoSize = True
        Me._lblAnalizzaDalla.Location = New System.Drawing.Point(13, 25)
        Me._lblAnalizzaDalla.Name = "_lblAnalizzaDalla"
        Me._lblAnalizzaDalla.Size = New System.Drawing.Size(101, 13)
        Me._lblAnalizzaDalla.TabIndex = 0
        Me._lblAnalizzaDalla.Text = "Analizza dalla data :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._rbCausali)
        Me.GroupBox1.Controls.Add(Me._rbCausale)
        Me.GroupBox1.Controls.Add(Me._rbMovimenti)
        Me.GroupBox1.Controls.Add(Me._rbVendite)
        Me.GroupBox1.Controls.Add(Me._rbGiacenze)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(207, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 56)
        Me.GroupBox1.TabIndex = 260
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Statistiche :"
        '
        '_rbCausali
        '
        Me._rbCausali.AutoSize = True
        Me._rbCausali.Location = New System.Drawing.Point(347, 24)
        Me._rbCausali.Name = "_rbCausali"
        Me._rbCausali.Size = New System.Drawing.Size(59, 17)
        Me._rbCausali.TabIndex = 261
        Me._rbCausali.Text = "Causali"
        Me._rbCausali.UseVisualStyleBackColor = True
        '
        '_rbCausale
        '
        Me._rbCausale.AutoSize = True
        Me._rbCausale.Location = New System.Drawing.Point(278, 24)
        Me._rbCausale.Name = "_rbCausale"
        Me._rbCausale.Size = New System.Drawing.Size(63, 17)
        Me._rbCausale.TabIndex = 260
        Me._rbCausale.Text = "Causale"
        Me._rbCausale.UseVisualStyleBackColor = True
        '
        '_rbMovimenti
        '
        Me._rbMovimenti.AutoSize = True
        Me._rbMovimenti.Location = New System.Drawing.Point(196, 24)
        Me._rbMovimenti.Name = "_rbMovimenti"
        Me._rbMovimenti.Size = New System.Drawing.Size(73, 17)
        Me._rbMovimenti.TabIndex = 259
        Me._rbMovimenti.Text = "Movimenti"
        Me._rbMovimenti.UseVisualStyleBackColor = True
        '
        '_chkSelezionaTutte
        '
        Me._chkSelezionaTutte.AutoSize = True
        Me._chkSelezionaTutte.Location = New System.Drawing.Point(8, 6)
        Me._chkSelezionaTutte.Name = "_chkSelezionaTutte"
        Me._chkSelezionaTutte.Size = New System.Drawing.Size(152, 17)
        Me._chkSelezionaTutte.TabIndex = 261
        Me._chkSelezionaTutte.Text = "Seleziona Tutte le Aziende"
        Me._chkSelezionaTutte.UseVisualStyleBackColor = True
        '
        '_gbprodotti
        '
        Me._gbprodotti.Controls.Add(Me._lbl_codfornitore)
        Me._gbprodotti.Controls.Add(Me._lbl_descrizione)
        Me._gbprodotti.Controls.Add(Me._txt_descrizione)
        Me._gbprodotti.Controls.Add(Me._txt_codice)
        Me._gbprodotti.ForeColor = System.Drawing.Color.White
        Me._gbprodotti.Location = New System.Drawing.Point(207, 154)
        Me._gbprodotti.Name = "_gbprodotti"
        Me._gbprodotti.Size = New System.Drawing.Size(468, 110)
        Me._gbprodotti.TabIndex = 261
        Me._gbprodotti.TabStop = False
        Me._gbprodotti.Text = "Ricerca Prodotto :"
        Me._gbprodotti.Visible = False
        '
        '_lbl_codfornitore
        '
        Me._lbl_codfornitore.AutoSize = True
        Me._lbl_codfornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_codfornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_codfornitore.Location = New System.Drawing.Point(6, 30)
        Me._lbl_codfornitore.Name = "_lbl_codfornitore"
        Me._lbl_codfornitore.Size = New System.Drawing.Size(90, 13)
        Me._lbl_codfornitore.TabIndex = 250
        Me._lbl_codfornitore.Text = "Codice Fornitore :"
        Me._lbl_codfornitore.Visible = False
        '
        '_lbl_descrizione
        '
        Me._lbl_descrizione.AutoSize = True
        Me._lbl_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_descrizione.ForeColor = System.Drawing.Color.White
        Me._lbl_descrizione.Location = New System.Drawing.Point(133, 30)
        Me._lbl_descrizione.Name = "_lbl_descrizione"
        Me._lbl_descrizione.Size = New System.Drawing.Size(68, 13)
        Me._lbl_descrizione.TabIndex = 251
        Me._lbl_descrizione.Text = "Descrizione :"
        Me._lbl_descrizione.Visible = False
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Location = New System.Drawing.Point(136, 46)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(322, 20)
        Me._txt_descrizione.TabIndex = 248
        Me._txt_descrizione.Visible = False
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Location = New System.Drawing.Point(9, 46)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(121, 20)
        Me._txt_codice.TabIndex = 247
        Me._txt_codice.Visible = False
        '
        '_gb_Causali
        '
        Me._gb_Causali.Controls.Add(Me.Label1)
        Me._gb_Causali.Controls.Add(Me._cmbCausali)
        Me._gb_Causali.ForeColor = System.Drawing.Color.White
        Me._gb_Causali.Location = New System.Drawing.Point(207, 155)
        Me._gb_Causali.Name = "_gb_Causali"
        Me._gb_Causali.Size = New System.Drawing.Size(468, 110)
        Me._gb_Causali.TabIndex = 262
        Me._gb_Causali.TabStop = False
        Me._gb_Causali.Text = "Ricerca Causale :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 263
        Me.Label1.Text = "Denominazione :"
        Me.Label1.Visible = False
        '
        '_cmbCausali
        '
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(9, 46)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(449, 28)
        Me._cmbCausali.TabIndex = 261
        '
        '_dgv_ListaXCodiceFornitore
        '
        Me._dgv_ListaXCodiceFornitore.AllowUserToAddRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToDeleteRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeColumns = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeRows = False
        Me._dgv_ListaXCodiceFornitore.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXCodiceFornitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXCodiceFornitore.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle31
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(216, 230)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(449, 98)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 254
        Me._dgv_ListaXCodiceFornitore.Visible = False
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
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle34
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(343, 221)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(322, 98)
        Me._dgv_ListaXDescrizione.TabIndex = 253
        Me._dgv_ListaXDescrizione.Visible = False
        '
        'A092_StampeStatistiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(685, 380)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._gb_Causali)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._chkSelezionaTutte)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._gbPeriodo)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._dgvListaAziende)
        Me.Controls.Add(Me._gbprodotti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A092_StampeStatistiche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Statistiche MultiAzienda"
        CType(Me._dgvListaAziende, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbPeriodo.ResumeLayout(False)
        Me._gbPeriodo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._gbprodotti.ResumeLayout(False)
        Me._gbprodotti.PerformLayout()
        Me._gb_Causali.ResumeLayout(False)
        Me._gb_Causali.PerformLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgvListaAziende As System.Windows.Forms.DataGridView
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _rbGiacenze As System.Windows.Forms.RadioButton
    Friend WithEvents _rbVendite As System.Windows.Forms.RadioButton
    Friend WithEvents _gbPeriodo As System.Windows.Forms.GroupBox
    Friend WithEvents _lblBoxMinFi As System.Windows.Forms.Label
    Friend WithEvents _lblBoxOraFi As System.Windows.Forms.Label
    Friend WithEvents _lblBoxMinIn As System.Windows.Forms.Label
    Friend WithEvents _lblBoxOraIn As System.Windows.Forms.Label
    Friend WithEvents _txtBoxMinFi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _txtBoxOraFi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _txtBoxMinIn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _txtBoxOraIn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _dtpAlladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtpDalladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblAlla As System.Windows.Forms.Label
    Friend WithEvents _lblAnalizzaDalla As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkSelezionaTutte As System.Windows.Forms.CheckBox
    Friend WithEvents _rbMovimenti As System.Windows.Forms.RadioButton
    Friend WithEvents _gbprodotti As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _rbCausale As System.Windows.Forms.RadioButton
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _gb_Causali As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _rbCausali As System.Windows.Forms.RadioButton
End Class
