<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A040_Fornitori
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtCodFornitore = New System.Windows.Forms.TextBox
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._lblNome = New System.Windows.Forms.Label
        Me._lblCognome = New System.Windows.Forms.Label
        Me._txtNomeBreve = New System.Windows.Forms.TextBox
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblNomeBreve = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblCodice = New System.Windows.Forms.Label
        Me._gbPagamenti = New System.Windows.Forms.GroupBox
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox
        Me._lblTipologie = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._dgv_ListaComuni = New System.Windows.Forms.DataGridView
        Me._txt_Prov = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._txt_comune = New System.Windows.Forms.TextBox
        Me._txt_cap = New System.Windows.Forms.TextBox
        Me._LBL_cap = New System.Windows.Forms.Label
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._txtMail = New System.Windows.Forms.TextBox
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._txtFax = New System.Windows.Forms.TextBox
        Me._lblVia = New System.Windows.Forms.Label
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._txtweb = New System.Windows.Forms.TextBox
        Me._lblMail = New System.Windows.Forms.Label
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._lblFax = New System.Windows.Forms.Label
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblWeb = New System.Windows.Forms.Label
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox
        Me._txtIBan = New System.Windows.Forms.TextBox
        Me._lblIBan = New System.Windows.Forms.Label
        Me._txtBanca = New System.Windows.Forms.TextBox
        Me._lblBanca = New System.Windows.Forms.Label
        Me._gbDatiFisc = New System.Windows.Forms.GroupBox
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._gbGeneral.SuspendLayout()
        Me._gbPagamenti.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        CType(Me._dgv_ListaComuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbDatiFisc.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtCodFornitore)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._txtNomeBreve)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblNomeBreve)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCodice)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(12, 12)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(540, 150)
        Me._gbGeneral.TabIndex = 60
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '
        '_txtCodFornitore
        '
        Me._txtCodFornitore.Enabled = False
        Me._txtCodFornitore.Location = New System.Drawing.Point(12, 34)
        Me._txtCodFornitore.Name = "_txtCodFornitore"
        Me._txtCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._txtCodFornitore.TabIndex = 3
        '
        '_txtNome
        '
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 9
        '
        '_txtCognome
        '
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 7
        '
        '_lblNome
        '
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 8
        Me._lblNome.Text = "Nome"
        '
        '_lblCognome
        '
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 6
        Me._lblCognome.Text = "Cognome"
        '
        '_txtNomeBreve
        '
        Me._txtNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._txtNomeBreve.Location = New System.Drawing.Point(362, 118)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(150, 20)
        Me._txtNomeBreve.TabIndex = 11
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 5
        '
        '_lblNomeBreve
        '
        Me._lblNomeBreve.ForeColor = System.Drawing.Color.White
        Me._lblNomeBreve.Location = New System.Drawing.Point(360, 101)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 10
        Me._lblNomeBreve.Text = "Nome breve"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 4
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        '
        '_gbPagamenti
        '
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(352, 313)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(200, 66)
        Me._gbPagamenti.TabIndex = 63
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 34
        '
        '_lblTipologie
        '
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 33
        Me._lblTipologie.Text = "Tipologie"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(480, 542)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 68
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 542)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 67
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 542)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 66
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 542)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 65
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.Controls.Add(Me._dgv_ListaComuni)
        Me._gbRecapiti.Controls.Add(Me._txt_Prov)
        Me._gbRecapiti.Controls.Add(Me.Label3)
        Me._gbRecapiti.Controls.Add(Me._txt_comune)
        Me._gbRecapiti.Controls.Add(Me._txt_cap)
        Me._gbRecapiti.Controls.Add(Me._LBL_cap)
        Me._gbRecapiti.Controls.Add(Me._txtVia)
        Me._gbRecapiti.Controls.Add(Me._txtMail)
        Me._gbRecapiti.Controls.Add(Me._txtCellulare)
        Me._gbRecapiti.Controls.Add(Me._txtFax)
        Me._gbRecapiti.Controls.Add(Me._lblVia)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.Controls.Add(Me._txtTelefono)
        Me._gbRecapiti.Controls.Add(Me._txtweb)
        Me._gbRecapiti.Controls.Add(Me._lblMail)
        Me._gbRecapiti.Controls.Add(Me._lblCellulare)
        Me._gbRecapiti.Controls.Add(Me._lblFax)
        Me._gbRecapiti.Controls.Add(Me._lblTelefono)
        Me._gbRecapiti.Controls.Add(Me._lblWeb)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(12, 163)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(540, 150)
        Me._gbRecapiti.TabIndex = 61
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '
        '_dgv_ListaComuni
        '
        Me._dgv_ListaComuni.AllowUserToAddRows = False
        Me._dgv_ListaComuni.AllowUserToDeleteRows = False
        Me._dgv_ListaComuni.AllowUserToResizeColumns = False
        Me._dgv_ListaComuni.AllowUserToResizeRows = False
        Me._dgv_ListaComuni.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaComuni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaComuni.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaComuni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_ListaComuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaComuni.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaComuni.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_ListaComuni.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaComuni.Location = New System.Drawing.Point(241, 55)
        Me._dgv_ListaComuni.MultiSelect = False
        Me._dgv_ListaComuni.Name = "_dgv_ListaComuni"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaComuni.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_ListaComuni.RowHeadersVisible = False
        Me._dgv_ListaComuni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaComuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaComuni.Size = New System.Drawing.Size(201, 83)
        Me._dgv_ListaComuni.TabIndex = 431
        Me._dgv_ListaComuni.Visible = False
        '
        '_txt_Prov
        '
        Me._txt_Prov.BackColor = System.Drawing.Color.White
        Me._txt_Prov.ForeColor = System.Drawing.Color.Black
        Me._txt_Prov.Location = New System.Drawing.Point(489, 34)
        Me._txt_Prov.MaxLength = 5
        Me._txt_Prov.Name = "_txt_Prov"
        Me._txt_Prov.Size = New System.Drawing.Size(42, 20)
        Me._txt_Prov.TabIndex = 429
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(487, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 20)
        Me.Label3.TabIndex = 430
        Me.Label3.Text = "Prov"
        '
        '_txt_comune
        '
        Me._txt_comune.BackColor = System.Drawing.SystemColors.Window
        Me._txt_comune.ForeColor = System.Drawing.Color.Black
        Me._txt_comune.Location = New System.Drawing.Point(242, 34)
        Me._txt_comune.MaxLength = 50
        Me._txt_comune.Name = "_txt_comune"
        Me._txt_comune.Size = New System.Drawing.Size(200, 20)
        Me._txt_comune.TabIndex = 432
        '
        '_txt_cap
        '
        Me._txt_cap.BackColor = System.Drawing.SystemColors.Window
        Me._txt_cap.ForeColor = System.Drawing.Color.Black
        Me._txt_cap.Location = New System.Drawing.Point(444, 34)
        Me._txt_cap.MaxLength = 5
        Me._txt_cap.Name = "_txt_cap"
        Me._txt_cap.Size = New System.Drawing.Size(42, 20)
        Me._txt_cap.TabIndex = 430
        '
        '_LBL_cap
        '
        Me._LBL_cap.ForeColor = System.Drawing.Color.White
        Me._LBL_cap.Location = New System.Drawing.Point(448, 18)
        Me._LBL_cap.Name = "_LBL_cap"
        Me._LBL_cap.Size = New System.Drawing.Size(35, 20)
        Me._LBL_cap.TabIndex = 429
        Me._LBL_cap.Text = "Cap"
        '
        '_txtVia
        '
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.MaxLength = 1000
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(228, 20)
        Me._txtVia.TabIndex = 14
        '
        '_txtMail
        '
        Me._txtMail.ForeColor = System.Drawing.Color.Black
        Me._txtMail.Location = New System.Drawing.Point(12, 118)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(250, 20)
        Me._txtMail.TabIndex = 24
        '
        '_txtCellulare
        '
        Me._txtCellulare.ForeColor = System.Drawing.Color.Black
        Me._txtCellulare.Location = New System.Drawing.Point(224, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 22
        '
        '_txtFax
        '
        Me._txtFax.ForeColor = System.Drawing.Color.Black
        Me._txtFax.Location = New System.Drawing.Point(118, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 20
        '
        '_lblVia
        '
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 13
        Me._lblVia.Text = "Via"
        '
        '_lblComune
        '
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(239, 18)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 20)
        Me._lblComune.TabIndex = 15
        Me._lblComune.Text = "Comune"
        '
        '_txtTelefono
        '
        Me._txtTelefono.ForeColor = System.Drawing.Color.Black
        Me._txtTelefono.Location = New System.Drawing.Point(12, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 18
        '
        '_txtweb
        '
        Me._txtweb.ForeColor = System.Drawing.Color.Black
        Me._txtweb.Location = New System.Drawing.Point(282, 118)
        Me._txtweb.Name = "_txtweb"
        Me._txtweb.Size = New System.Drawing.Size(230, 20)
        Me._txtweb.TabIndex = 26
        '
        '_lblMail
        '
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(10, 101)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 23
        Me._lblMail.Text = "Mail"
        '
        '_lblCellulare
        '
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(222, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 21
        Me._lblCellulare.Text = "Cellulare"
        '
        '_lblFax
        '
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(116, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 19
        Me._lblFax.Text = "Fax"
        '
        '_lblTelefono
        '
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 17
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblWeb
        '
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(280, 101)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(100, 20)
        Me._lblWeb.TabIndex = 25
        Me._lblWeb.Text = "Web"
        '
        '_gbDatiBanca
        '
        Me._gbDatiBanca.Controls.Add(Me._txtIBan)
        Me._gbDatiBanca.Controls.Add(Me._lblIBan)
        Me._gbDatiBanca.Controls.Add(Me._txtBanca)
        Me._gbDatiBanca.Controls.Add(Me._lblBanca)
        Me._gbDatiBanca.ForeColor = System.Drawing.Color.White
        Me._gbDatiBanca.Location = New System.Drawing.Point(12, 380)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(540, 150)
        Me._gbDatiBanca.TabIndex = 64
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '
        '_txtIBan
        '
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(62, 19)
        Me._txtIBan.MaxLength = 34
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(427, 20)
        Me._txtIBan.TabIndex = 48
        '
        '_lblIBan
        '
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(10, 22)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(46, 20)
        Me._lblIBan.TabIndex = 47
        Me._lblIBan.Text = "IBan"
        '
        '_txtBanca
        '
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(62, 46)
        Me._txtBanca.MaxLength = 400
        Me._txtBanca.Multiline = True
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.Size = New System.Drawing.Size(427, 92)
        Me._txtBanca.TabIndex = 46
        '
        '_lblBanca
        '
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 49)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(46, 20)
        Me._lblBanca.TabIndex = 45
        Me._lblBanca.Text = "Banca"
        '
        '_gbDatiFisc
        '
        Me._gbDatiFisc.Controls.Add(Me._txtCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._lblCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._txtIva)
        Me._gbDatiFisc.Controls.Add(Me._lblIva)
        Me._gbDatiFisc.ForeColor = System.Drawing.Color.White
        Me._gbDatiFisc.Location = New System.Drawing.Point(12, 313)
        Me._gbDatiFisc.Name = "_gbDatiFisc"
        Me._gbDatiFisc.Size = New System.Drawing.Size(334, 66)
        Me._gbDatiFisc.TabIndex = 62
        Me._gbDatiFisc.TabStop = False
        Me._gbDatiFisc.Text = "Dati Fiscali"
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(168, 34)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodFiscale.TabIndex = 31
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(166, 17)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 30
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.Location = New System.Drawing.Point(12, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(150, 20)
        Me._txtIva.TabIndex = 29
        '
        '_lblIva
        '
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(10, 17)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 28
        Me._lblIva.Text = "Partita IVA"
        '
        'A040_Fornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(564, 581)
        Me.Controls.Add(Me._gbGeneral)
        Me.Controls.Add(Me._gbPagamenti)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._gbRecapiti)
        Me.Controls.Add(Me._gbDatiBanca)
        Me.Controls.Add(Me._gbDatiFisc)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        CType(Me._dgv_ListaComuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbDatiFisc.ResumeLayout(False)
        Me._gbDatiFisc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _txtNome As System.Windows.Forms.TextBox
    Friend WithEvents _txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents _lblNome As System.Windows.Forms.Label
    Friend WithEvents _lblCognome As System.Windows.Forms.Label
    Friend WithEvents _txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _gbPagamenti As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbPagamenti As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTipologie As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _gbRecapiti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _txtMail As System.Windows.Forms.TextBox
    Friend WithEvents _txtCellulare As System.Windows.Forms.TextBox
    Friend WithEvents _txtFax As System.Windows.Forms.TextBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents _txtweb As System.Windows.Forms.TextBox
    Friend WithEvents _lblMail As System.Windows.Forms.Label
    Friend WithEvents _lblCellulare As System.Windows.Forms.Label
    Friend WithEvents _lblFax As System.Windows.Forms.Label
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _lblWeb As System.Windows.Forms.Label
    Friend WithEvents _gbDatiBanca As System.Windows.Forms.GroupBox
    Friend WithEvents _gbDatiFisc As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblIva As System.Windows.Forms.Label
    Friend WithEvents _txtIBan As System.Windows.Forms.TextBox
    Friend WithEvents _lblIBan As System.Windows.Forms.Label
    Friend WithEvents _txtBanca As System.Windows.Forms.TextBox
    Friend WithEvents _lblBanca As System.Windows.Forms.Label
    Friend WithEvents _dgv_ListaComuni As System.Windows.Forms.DataGridView
    Friend WithEvents _txt_comune As System.Windows.Forms.TextBox
    Friend WithEvents _txt_cap As System.Windows.Forms.TextBox
    Friend WithEvents _LBL_cap As System.Windows.Forms.Label
    Friend WithEvents _txt_Prov As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
