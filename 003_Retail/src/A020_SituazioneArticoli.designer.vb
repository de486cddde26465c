<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A020_SituazioneArticoli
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lstCodArtFornitore = New System.Windows.Forms.ListBox
        Me._lstDenominazioneArticolo = New System.Windows.Forms.ListBox
        Me._bnStampaInventario = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._gbRicerca = New System.Windows.Forms.GroupBox
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._txtCodArtFornitore = New System.Windows.Forms.TextBox
        Me._lblCodiceABarre = New System.Windows.Forms.Label
        Me._lblCodArtFornitore = New System.Windows.Forms.Label
        Me._txtDenominazioneArticolo = New System.Windows.Forms.TextBox
        Me._lblDenominazioneArticolo = New System.Windows.Forms.Label
        Me._gbDataModifica = New System.Windows.Forms.GroupBox
        Me._txtmin = New System.Windows.Forms.TextBox
        Me._lblmin = New System.Windows.Forms.Label
        Me._txthh = New System.Windows.Forms.TextBox
        Me._txtaa = New System.Windows.Forms.TextBox
        Me._txtmm = New System.Windows.Forms.TextBox
        Me._txtgg = New System.Windows.Forms.TextBox
        Me._chkFromDate = New System.Windows.Forms.CheckBox
        Me._lblmm = New System.Windows.Forms.Label
        Me._lblaa = New System.Windows.Forms.Label
        Me._lblgg = New System.Windows.Forms.Label
        Me._lblhh = New System.Windows.Forms.Label
        Me._gbFiltri = New System.Windows.Forms.GroupBox
        Me._cmbCategorie = New System.Windows.Forms.ComboBox
        Me._chkVisualizzaSoloSottoscorta = New System.Windows.Forms.CheckBox
        Me._lblCategoria = New System.Windows.Forms.Label
        Me._lblVisualizzaSoloSottoscorta = New System.Windows.Forms.Label
        Me._bnAzzeraGiacenza = New System.Windows.Forms.Button
        Me._bn_giacenzeEasy = New System.Windows.Forms.Button
        Me._bn_Spostamento_Merci = New System.Windows.Forms.Button
        Me._dgv_SituazioneArticoli = New System.Windows.Forms.DataGridView
        Me._bn_generaOrdine = New System.Windows.Forms.Button
        Me._bnStampa = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._bnImportfromFile = New System.Windows.Forms.Button
        Me._gbRicerca.SuspendLayout()
        Me._gbDataModifica.SuspendLayout()
        Me._gbFiltri.SuspendLayout()
        CType(Me._dgv_SituazioneArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lstCodArtFornitore
        '
        Me._lstCodArtFornitore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstCodArtFornitore.FormattingEnabled = True
        Me._lstCodArtFornitore.Location = New System.Drawing.Point(625, 395)
        Me._lstCodArtFornitore.Name = "_lstCodArtFornitore"
        Me._lstCodArtFornitore.Size = New System.Drawing.Size(121, 80)
        Me._lstCodArtFornitore.TabIndex = 29
        '
        '_lstDenominazioneArticolo
        '
        Me._lstDenominazioneArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstDenominazioneArticolo.FormattingEnabled = True
        Me._lstDenominazioneArticolo.Location = New System.Drawing.Point(227, 395)
        Me._lstDenominazioneArticolo.Name = "_lstDenominazioneArticolo"
        Me._lstDenominazioneArticolo.Size = New System.Drawing.Size(388, 80)
        Me._lstDenominazioneArticolo.TabIndex = 28
        '
        '_bnStampaInventario
        '
        Me._bnStampaInventario.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaInventario.ForeColor = System.Drawing.Color.White
        Me._bnStampaInventario.Location = New System.Drawing.Point(454, 416)
        Me._bnStampaInventario.Name = "_bnStampaInventario"
        Me._bnStampaInventario.Size = New System.Drawing.Size(83, 45)
        Me._bnStampaInventario.TabIndex = 31
        Me._bnStampaInventario.Text = "Stampa Inventario"
        Me._bnStampaInventario.UseVisualStyleBackColor = False
        Me._bnStampaInventario.Visible = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(107, 73)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(88, 60)
        Me._bnAnnulla.TabIndex = 32
        Me._bnAnnulla.Text = "Esci"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_gbRicerca
        '
        Me._gbRicerca.Controls.Add(Me._txtCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._txtCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._lblCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._lblCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._txtDenominazioneArticolo)
        Me._gbRicerca.Controls.Add(Me._lblDenominazioneArticolo)
        Me._gbRicerca.ForeColor = System.Drawing.Color.White
        Me._gbRicerca.Location = New System.Drawing.Point(9, 341)
        Me._gbRicerca.Name = "_gbRicerca"
        Me._gbRicerca.Size = New System.Drawing.Size(750, 65)
        Me._gbRicerca.TabIndex = 27
        Me._gbRicerca.TabStop = False
        Me._gbRicerca.Text = "Ricerca"
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(12, 32)
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(200, 20)
        Me._txtCodiceABarre.TabIndex = 4
        '
        '_txtCodArtFornitore
        '
        Me._txtCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArtFornitore.Location = New System.Drawing.Point(616, 32)
        Me._txtCodArtFornitore.Name = "_txtCodArtFornitore"
        Me._txtCodArtFornitore.Size = New System.Drawing.Size(120, 20)
        Me._txtCodArtFornitore.TabIndex = 9
        '
        '_lblCodiceABarre
        '
        Me._lblCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceABarre.ForeColor = System.Drawing.Color.White
        Me._lblCodiceABarre.Location = New System.Drawing.Point(10, 15)
        Me._lblCodiceABarre.Name = "_lblCodiceABarre"
        Me._lblCodiceABarre.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceABarre.TabIndex = 3
        Me._lblCodiceABarre.Text = "Codice A Barre"
        '
        '_lblCodArtFornitore
        '
        Me._lblCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodArtFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodArtFornitore.Location = New System.Drawing.Point(614, 15)
        Me._lblCodArtFornitore.Name = "_lblCodArtFornitore"
        Me._lblCodArtFornitore.Size = New System.Drawing.Size(110, 20)
        Me._lblCodArtFornitore.TabIndex = 8
        Me._lblCodArtFornitore.Text = "Codice Art. Fornitore"
        '
        '_txtDenominazioneArticolo
        '
        Me._txtDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazioneArticolo.Location = New System.Drawing.Point(218, 32)
        Me._txtDenominazioneArticolo.Name = "_txtDenominazioneArticolo"
        Me._txtDenominazioneArticolo.Size = New System.Drawing.Size(388, 20)
        Me._txtDenominazioneArticolo.TabIndex = 6
        '
        '_lblDenominazioneArticolo
        '
        Me._lblDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazioneArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDenominazioneArticolo.Location = New System.Drawing.Point(218, 15)
        Me._lblDenominazioneArticolo.Name = "_lblDenominazioneArticolo"
        Me._lblDenominazioneArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazioneArticolo.TabIndex = 5
        Me._lblDenominazioneArticolo.Text = "Denominazione"
        '
        '_gbDataModifica
        '
        Me._gbDataModifica.Controls.Add(Me._txtmin)
        Me._gbDataModifica.Controls.Add(Me._lblmin)
        Me._gbDataModifica.Controls.Add(Me._txthh)
        Me._gbDataModifica.Controls.Add(Me._txtaa)
        Me._gbDataModifica.Controls.Add(Me._txtmm)
        Me._gbDataModifica.Controls.Add(Me._txtgg)
        Me._gbDataModifica.Controls.Add(Me._chkFromDate)
        Me._gbDataModifica.Controls.Add(Me._lblmm)
        Me._gbDataModifica.Controls.Add(Me._lblaa)
        Me._gbDataModifica.Controls.Add(Me._lblgg)
        Me._gbDataModifica.Controls.Add(Me._lblhh)
        Me._gbDataModifica.ForeColor = System.Drawing.Color.White
        Me._gbDataModifica.Location = New System.Drawing.Point(9, 411)
        Me._gbDataModifica.Name = "_gbDataModifica"
        Me._gbDataModifica.Size = New System.Drawing.Size(435, 63)
        Me._gbDataModifica.TabIndex = 30
        Me._gbDataModifica.TabStop = False
        Me._gbDataModifica.Text = "Data di decorrenza della modifica "
        '
        '_txtmin
        '
        Me._txtmin.Location = New System.Drawing.Point(381, 32)
        Me._txtmin.Name = "_txtmin"
        Me._txtmin.Size = New System.Drawing.Size(33, 20)
        Me._txtmin.TabIndex = 22
        '
        '_lblmin
        '
        Me._lblmin.Location = New System.Drawing.Point(379, 15)
        Me._lblmin.Name = "_lblmin"
        Me._lblmin.Size = New System.Drawing.Size(40, 20)
        Me._lblmin.TabIndex = 21
        Me._lblmin.Text = "Minuti"
        '
        '_txthh
        '
        Me._txthh.Location = New System.Drawing.Point(342, 32)
        Me._txthh.Name = "_txthh"
        Me._txthh.Size = New System.Drawing.Size(33, 20)
        Me._txthh.TabIndex = 20
        '
        '_txtaa
        '
        Me._txtaa.Location = New System.Drawing.Point(288, 32)
        Me._txtaa.Name = "_txtaa"
        Me._txtaa.Size = New System.Drawing.Size(48, 20)
        Me._txtaa.TabIndex = 18
        '
        '_txtmm
        '
        Me._txtmm.Location = New System.Drawing.Point(249, 32)
        Me._txtmm.Name = "_txtmm"
        Me._txtmm.Size = New System.Drawing.Size(33, 20)
        Me._txtmm.TabIndex = 16
        '
        '_txtgg
        '
        Me._txtgg.Location = New System.Drawing.Point(210, 32)
        Me._txtgg.Name = "_txtgg"
        Me._txtgg.Size = New System.Drawing.Size(33, 20)
        Me._txtgg.TabIndex = 14
        '
        '_chkFromDate
        '
        Me._chkFromDate.Location = New System.Drawing.Point(13, 24)
        Me._chkFromDate.Name = "_chkFromDate"
        Me._chkFromDate.Size = New System.Drawing.Size(162, 31)
        Me._chkFromDate.TabIndex = 12
        Me._chkFromDate.Text = "Specifica la data da cui far decorrere la rettifica"
        Me._chkFromDate.UseVisualStyleBackColor = True
        '
        '_lblmm
        '
        Me._lblmm.Location = New System.Drawing.Point(247, 15)
        Me._lblmm.Name = "_lblmm"
        Me._lblmm.Size = New System.Drawing.Size(35, 20)
        Me._lblmm.TabIndex = 15
        Me._lblmm.Text = "Mese"
        '
        '_lblaa
        '
        Me._lblaa.Location = New System.Drawing.Point(285, 15)
        Me._lblaa.Name = "_lblaa"
        Me._lblaa.Size = New System.Drawing.Size(50, 20)
        Me._lblaa.TabIndex = 17
        Me._lblaa.Text = "Anno"
        '
        '_lblgg
        '
        Me._lblgg.Location = New System.Drawing.Point(208, 15)
        Me._lblgg.Name = "_lblgg"
        Me._lblgg.Size = New System.Drawing.Size(44, 20)
        Me._lblgg.TabIndex = 13
        Me._lblgg.Text = "Giorno"
        '
        '_lblhh
        '
        Me._lblhh.Location = New System.Drawing.Point(340, 15)
        Me._lblhh.Name = "_lblhh"
        Me._lblhh.Size = New System.Drawing.Size(50, 20)
        Me._lblhh.TabIndex = 19
        Me._lblhh.Text = "Ora"
        '
        '_gbFiltri
        '
        Me._gbFiltri.Controls.Add(Me._cmbCategorie)
        Me._gbFiltri.Controls.Add(Me._chkVisualizzaSoloSottoscorta)
        Me._gbFiltri.Controls.Add(Me._lblCategoria)
        Me._gbFiltri.Controls.Add(Me._lblVisualizzaSoloSottoscorta)
        Me._gbFiltri.ForeColor = System.Drawing.Color.White
        Me._gbFiltri.Location = New System.Drawing.Point(9, 480)
        Me._gbFiltri.Name = "_gbFiltri"
        Me._gbFiltri.Size = New System.Drawing.Size(347, 71)
        Me._gbFiltri.TabIndex = 33
        Me._gbFiltri.TabStop = False
        Me._gbFiltri.Text = "Filtri Visualizzazione"
        '
        '_cmbCategorie
        '
        Me._cmbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCategorie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._cmbCategorie.FormattingEnabled = True
        Me._cmbCategorie.Location = New System.Drawing.Point(12, 35)
        Me._cmbCategorie.Name = "_cmbCategorie"
        Me._cmbCategorie.Size = New System.Drawing.Size(247, 21)
        Me._cmbCategorie.TabIndex = 0
        '
        '_chkVisualizzaSoloSottoscorta
        '
        Me._chkVisualizzaSoloSottoscorta.AutoSize = True
        Me._chkVisualizzaSoloSottoscorta.Location = New System.Drawing.Point(288, 38)
        Me._chkVisualizzaSoloSottoscorta.Name = "_chkVisualizzaSoloSottoscorta"
        Me._chkVisualizzaSoloSottoscorta.Size = New System.Drawing.Size(15, 14)
        Me._chkVisualizzaSoloSottoscorta.TabIndex = 23
        Me._chkVisualizzaSoloSottoscorta.UseVisualStyleBackColor = True
        Me._chkVisualizzaSoloSottoscorta.Visible = False
        '
        '_lblCategoria
        '
        Me._lblCategoria.Location = New System.Drawing.Point(9, 16)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(79, 20)
        Me._lblCategoria.TabIndex = 22
        Me._lblCategoria.Text = "Categoria"
        '
        '_lblVisualizzaSoloSottoscorta
        '
        Me._lblVisualizzaSoloSottoscorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVisualizzaSoloSottoscorta.ForeColor = System.Drawing.Color.White
        Me._lblVisualizzaSoloSottoscorta.Location = New System.Drawing.Point(240, 11)
        Me._lblVisualizzaSoloSottoscorta.Name = "_lblVisualizzaSoloSottoscorta"
        Me._lblVisualizzaSoloSottoscorta.Size = New System.Drawing.Size(96, 20)
        Me._lblVisualizzaSoloSottoscorta.TabIndex = 10
        Me._lblVisualizzaSoloSottoscorta.Text = "Solo SottoScorta"
        Me._lblVisualizzaSoloSottoscorta.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me._lblVisualizzaSoloSottoscorta.Visible = False
        '
        '_bnAzzeraGiacenza
        '
        Me._bnAzzeraGiacenza.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAzzeraGiacenza.ForeColor = System.Drawing.Color.White
        Me._bnAzzeraGiacenza.Location = New System.Drawing.Point(107, 11)
        Me._bnAzzeraGiacenza.Name = "_bnAzzeraGiacenza"
        Me._bnAzzeraGiacenza.Size = New System.Drawing.Size(88, 60)
        Me._bnAzzeraGiacenza.TabIndex = 23
        Me._bnAzzeraGiacenza.Text = "Azzera Giacenza"
        Me._bnAzzeraGiacenza.UseVisualStyleBackColor = False
        '
        '_bn_giacenzeEasy
        '
        Me._bn_giacenzeEasy.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_giacenzeEasy.ForeColor = System.Drawing.Color.White
        Me._bn_giacenzeEasy.Location = New System.Drawing.Point(454, 461)
        Me._bn_giacenzeEasy.Name = "_bn_giacenzeEasy"
        Me._bn_giacenzeEasy.Size = New System.Drawing.Size(83, 45)
        Me._bn_giacenzeEasy.TabIndex = 35
        Me._bn_giacenzeEasy.Text = "Rettifica Semplificata"
        Me._bn_giacenzeEasy.UseVisualStyleBackColor = False
        Me._bn_giacenzeEasy.Visible = False
        '
        '_bn_Spostamento_Merci
        '
        Me._bn_Spostamento_Merci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Spostamento_Merci.ForeColor = System.Drawing.Color.White
        Me._bn_Spostamento_Merci.Location = New System.Drawing.Point(454, 508)
        Me._bn_Spostamento_Merci.Name = "_bn_Spostamento_Merci"
        Me._bn_Spostamento_Merci.Size = New System.Drawing.Size(83, 45)
        Me._bn_Spostamento_Merci.TabIndex = 36
        Me._bn_Spostamento_Merci.Text = "Tracciamento Spostamenti Merce"
        Me._bn_Spostamento_Merci.UseVisualStyleBackColor = False
        '
        '_dgv_SituazioneArticoli
        '
        Me._dgv_SituazioneArticoli.AllowUserToAddRows = False
        Me._dgv_SituazioneArticoli.AllowUserToDeleteRows = False
        Me._dgv_SituazioneArticoli.AllowUserToResizeColumns = False
        Me._dgv_SituazioneArticoli.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightSteelBlue
        Me._dgv_SituazioneArticoli.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_SituazioneArticoli.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_SituazioneArticoli.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_SituazioneArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me._dgv_SituazioneArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_SituazioneArticoli.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_SituazioneArticoli.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_SituazioneArticoli.Location = New System.Drawing.Point(8, 6)
        Me._dgv_SituazioneArticoli.MultiSelect = False
        Me._dgv_SituazioneArticoli.Name = "_dgv_SituazioneArticoli"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_SituazioneArticoli.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_SituazioneArticoli.RowHeadersVisible = False
        Me._dgv_SituazioneArticoli.RowHeadersWidth = 50
        Me._dgv_SituazioneArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_SituazioneArticoli.Size = New System.Drawing.Size(751, 334)
        Me._dgv_SituazioneArticoli.TabIndex = 247
        '
        '_bn_generaOrdine
        '
        Me._bn_generaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_generaOrdine.Enabled = False
        Me._bn_generaOrdine.ForeColor = System.Drawing.Color.White
        Me._bn_generaOrdine.Location = New System.Drawing.Point(13, 73)
        Me._bn_generaOrdine.Name = "_bn_generaOrdine"
        Me._bn_generaOrdine.Size = New System.Drawing.Size(88, 60)
        Me._bn_generaOrdine.TabIndex = 248
        Me._bn_generaOrdine.Text = "Genera Ordini"
        Me._bn_generaOrdine.UseVisualStyleBackColor = False
        '
        '_bnStampa
        '
        Me._bnStampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampa.ForeColor = System.Drawing.Color.White
        Me._bnStampa.Location = New System.Drawing.Point(13, 11)
        Me._bnStampa.Name = "_bnStampa"
        Me._bnStampa.Size = New System.Drawing.Size(88, 60)
        Me._bnStampa.TabIndex = 249
        Me._bnStampa.Text = "Stampa Visualizzazione"
        Me._bnStampa.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._bn_generaOrdine)
        Me.GroupBox1.Controls.Add(Me._bnAzzeraGiacenza)
        Me.GroupBox1.Controls.Add(Me._bnAnnulla)
        Me.GroupBox1.Controls.Add(Me._bnStampa)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(553, 411)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 140)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        '
        '_bnImportfromFile
        '
        Me._bnImportfromFile.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnImportfromFile.ForeColor = System.Drawing.Color.White
        Me._bnImportfromFile.Location = New System.Drawing.Point(361, 485)
        Me._bnImportfromFile.Name = "_bnImportfromFile"
        Me._bnImportfromFile.Size = New System.Drawing.Size(83, 68)
        Me._bnImportfromFile.TabIndex = 248
        Me._bnImportfromFile.Text = "Importa Giacenze da File"
        Me._bnImportfromFile.UseVisualStyleBackColor = False
        '
        'A020_SituazioneArticoli
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(771, 563)
        Me.Controls.Add(Me._lstCodArtFornitore)
        Me.Controls.Add(Me._bnImportfromFile)
        Me.Controls.Add(Me._lstDenominazioneArticolo)
        Me.Controls.Add(Me._gbDataModifica)
        Me.Controls.Add(Me._bn_Spostamento_Merci)
        Me.Controls.Add(Me._bn_giacenzeEasy)
        Me.Controls.Add(Me._bnStampaInventario)
        Me.Controls.Add(Me._gbRicerca)
        Me.Controls.Add(Me._gbFiltri)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._dgv_SituazioneArticoli)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A020_SituazioneArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbRicerca.ResumeLayout(False)
        Me._gbRicerca.PerformLayout()
        Me._gbDataModifica.ResumeLayout(False)
        Me._gbDataModifica.PerformLayout()
        Me._gbFiltri.ResumeLayout(False)
        Me._gbFiltri.PerformLayout()
        CType(Me._dgv_SituazioneArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lstCodArtFornitore As System.Windows.Forms.ListBox
    Friend WithEvents _lstDenominazioneArticolo As System.Windows.Forms.ListBox
    Friend WithEvents _bnStampaInventario As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _gbRicerca As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceABarre As System.Windows.Forms.Label
    Friend WithEvents _lblCodArtFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _gbDataModifica As System.Windows.Forms.GroupBox
    Friend WithEvents _txtmin As System.Windows.Forms.TextBox
    Friend WithEvents _txthh As System.Windows.Forms.TextBox
    Friend WithEvents _txtaa As System.Windows.Forms.TextBox
    Friend WithEvents _txtmm As System.Windows.Forms.TextBox
    Friend WithEvents _txtgg As System.Windows.Forms.TextBox
    Friend WithEvents _chkFromDate As System.Windows.Forms.CheckBox
    Friend WithEvents _lblmm As System.Windows.Forms.Label
    Friend WithEvents _lblaa As System.Windows.Forms.Label
    Friend WithEvents _lblmin As System.Windows.Forms.Label
    Friend WithEvents _lblgg As System.Windows.Forms.Label
    Friend WithEvents _lblhh As System.Windows.Forms.Label
    Friend WithEvents _gbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _bnAzzeraGiacenza As System.Windows.Forms.Button
    Friend WithEvents _cmbCategorie As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
    Friend WithEvents _bn_giacenzeEasy As System.Windows.Forms.Button
    Friend WithEvents _bn_Spostamento_Merci As System.Windows.Forms.Button
    Friend WithEvents _dgv_SituazioneArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_generaOrdine As System.Windows.Forms.Button
    Friend WithEvents _bnStampa As System.Windows.Forms.Button
    Friend WithEvents _chkVisualizzaSoloSottoscorta As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _lblVisualizzaSoloSottoscorta As System.Windows.Forms.Label
    Friend WithEvents _bnImportfromFile As System.Windows.Forms.Button
End Class
