<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A048_Promozioni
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblID = New System.Windows.Forms.Label()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._btnInserisciAggiorna = New System.Windows.Forms.Button()
        Me._btnElimina = New System.Windows.Forms.Button()
        Me._lblDescDenominazione = New System.Windows.Forms.Label()
        Me._lblValore = New System.Windows.Forms.Label()
        Me._txtNote = New System.Windows.Forms.TextBox()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._btnRicerca = New System.Windows.Forms.Button()
        Me._btnSuCategoria = New System.Windows.Forms.Button()
        Me._btnSuSingolo = New System.Windows.Forms.Button()
        Me._btnSuMarca = New System.Windows.Forms.Button()
        Me._lblMarca = New System.Windows.Forms.Label()
        Me._lblCategoria = New System.Windows.Forms.Label()
        Me._lblProdotto = New System.Windows.Forms.Label()
        Me._btnSuTutti = New System.Windows.Forms.Button()
        Me._lblFrecciaMarca = New System.Windows.Forms.Label()
        Me._lblFrecciaCategoria = New System.Windows.Forms.Label()
        Me._lblFrecciaSingolo = New System.Windows.Forms.Label()
        Me._btnScontoAssoluto = New System.Windows.Forms.Button()
        Me._btnScontoPercentuale = New System.Windows.Forms.Button()
        Me._lblFrecciaTipoSconto = New System.Windows.Forms.Label()
        Me._chkAttiva = New System.Windows.Forms.CheckBox()
        Me._lblDataDal = New System.Windows.Forms.Label()
        Me._lblDataAl = New System.Windows.Forms.Label()
        Me._lblDESCAl = New System.Windows.Forms.Label()
        Me._rdbDalAl = New System.Windows.Forms.RadioButton()
        Me._rdbSempre = New System.Windows.Forms.RadioButton()
        Me._lblDescNote = New System.Windows.Forms.Label()
        Me._lblDESCCompreso = New System.Windows.Forms.Label()
        Me._chkRiservata = New System.Windows.Forms.CheckBox()
        Me._btnPromozioniRiservate = New System.Windows.Forms.Button()
        Me._btnSuElenco = New System.Windows.Forms.Button()
        Me._lblFrecciaElenco = New System.Windows.Forms.Label()
        Me._txtElenco = New System.Windows.Forms.TextBox()
        Me._dgvElenco = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me._dgvElenco, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Text = "PROMOZIONI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblID
        '
        Me._lblID.BackColor = System.Drawing.Color.Salmon
        Me._lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblID.Location = New System.Drawing.Point(262, 181)
        Me._lblID.Name = "_lblID"
        Me._lblID.Size = New System.Drawing.Size(169, 23)
        Me._lblID.TabIndex = 37
        Me._lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblID.Visible = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(740, 550)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 36
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(11, 550)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 32
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnInserisciAggiorna
        '
        Me._btnInserisciAggiorna.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnInserisciAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnInserisciAggiorna.ForeColor = System.Drawing.Color.Blue
        Me._btnInserisciAggiorna.Location = New System.Drawing.Point(482, 550)
        Me._btnInserisciAggiorna.Name = "_btnInserisciAggiorna"
        Me._btnInserisciAggiorna.Size = New System.Drawing.Size(80, 40)
        Me._btnInserisciAggiorna.TabIndex = 33
        Me._btnInserisciAggiorna.Text = "INSERISCI"
        Me._btnInserisciAggiorna.UseVisualStyleBackColor = False
        '
        '_btnElimina
        '
        Me._btnElimina.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnElimina.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnElimina.ForeColor = System.Drawing.Color.Blue
        Me._btnElimina.Location = New System.Drawing.Point(654, 550)
        Me._btnElimina.Name = "_btnElimina"
        Me._btnElimina.Size = New System.Drawing.Size(80, 40)
        Me._btnElimina.TabIndex = 35
        Me._btnElimina.Text = "ELIMINA"
        Me._btnElimina.UseVisualStyleBackColor = False
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.AutoSize = True
        Me._lblDescDenominazione.Location = New System.Drawing.Point(21, 70)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(98, 13)
        Me._lblDescDenominazione.TabIndex = 1
        Me._lblDescDenominazione.Text = "DENOMINAZIONE"
        '
        '_lblValore
        '
        Me._lblValore.BackColor = System.Drawing.Color.White
        Me._lblValore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValore.Location = New System.Drawing.Point(365, 468)
        Me._lblValore.Name = "_lblValore"
        Me._lblValore.Size = New System.Drawing.Size(119, 23)
        Me._lblValore.TabIndex = 29
        Me._lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtNote
        '
        Me._txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtNote.Location = New System.Drawing.Point(503, 296)
        Me._txtNote.Multiline = True
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(317, 91)
        Me._txtNote.TabIndex = 31
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtDenominazione.Location = New System.Drawing.Point(138, 66)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(324, 20)
        Me._txtDenominazione.TabIndex = 2
        '
        '_btnRicerca
        '
        Me._btnRicerca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRicerca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRicerca.ForeColor = System.Drawing.Color.Blue
        Me._btnRicerca.Location = New System.Drawing.Point(568, 550)
        Me._btnRicerca.Name = "_btnRicerca"
        Me._btnRicerca.Size = New System.Drawing.Size(80, 40)
        Me._btnRicerca.TabIndex = 34
        Me._btnRicerca.Text = "RICERCA"
        Me._btnRicerca.UseVisualStyleBackColor = False
        '
        '_btnSuCategoria
        '
        Me._btnSuCategoria.BackColor = System.Drawing.Color.DarkGray
        Me._btnSuCategoria.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSuCategoria.ForeColor = System.Drawing.Color.White
        Me._btnSuCategoria.Location = New System.Drawing.Point(24, 310)
        Me._btnSuCategoria.Name = "_btnSuCategoria"
        Me._btnSuCategoria.Size = New System.Drawing.Size(165, 40)
        Me._btnSuCategoria.TabIndex = 19
        Me._btnSuCategoria.Text = "PROMO SU CATEGORIA"
        Me._btnSuCategoria.UseVisualStyleBackColor = False
        '
        '_btnSuSingolo
        '
        Me._btnSuSingolo.BackColor = System.Drawing.Color.DarkGray
        Me._btnSuSingolo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSuSingolo.ForeColor = System.Drawing.Color.White
        Me._btnSuSingolo.Location = New System.Drawing.Point(24, 218)
        Me._btnSuSingolo.Name = "_btnSuSingolo"
        Me._btnSuSingolo.Size = New System.Drawing.Size(165, 40)
        Me._btnSuSingolo.TabIndex = 13
        Me._btnSuSingolo.Text = "PROMO SU SINGOLO"
        Me._btnSuSingolo.UseVisualStyleBackColor = False
        '
        '_btnSuMarca
        '
        Me._btnSuMarca.BackColor = System.Drawing.Color.DarkGray
        Me._btnSuMarca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSuMarca.ForeColor = System.Drawing.Color.White
        Me._btnSuMarca.Location = New System.Drawing.Point(24, 264)
        Me._btnSuMarca.Name = "_btnSuMarca"
        Me._btnSuMarca.Size = New System.Drawing.Size(165, 40)
        Me._btnSuMarca.TabIndex = 16
        Me._btnSuMarca.Text = "PROMO SU MARCA"
        Me._btnSuMarca.UseVisualStyleBackColor = False
        '
        '_lblMarca
        '
        Me._lblMarca.BackColor = System.Drawing.Color.White
        Me._lblMarca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMarca.Location = New System.Drawing.Point(233, 273)
        Me._lblMarca.Name = "_lblMarca"
        Me._lblMarca.Size = New System.Drawing.Size(229, 23)
        Me._lblMarca.TabIndex = 18
        Me._lblMarca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblMarca.Visible = False
        '
        '_lblCategoria
        '
        Me._lblCategoria.BackColor = System.Drawing.Color.White
        Me._lblCategoria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCategoria.Location = New System.Drawing.Point(233, 319)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(229, 23)
        Me._lblCategoria.TabIndex = 21
        Me._lblCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCategoria.Visible = False
        '
        '_lblProdotto
        '
        Me._lblProdotto.BackColor = System.Drawing.Color.White
        Me._lblProdotto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProdotto.Location = New System.Drawing.Point(233, 227)
        Me._lblProdotto.Name = "_lblProdotto"
        Me._lblProdotto.Size = New System.Drawing.Size(229, 23)
        Me._lblProdotto.TabIndex = 15
        Me._lblProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblProdotto.Visible = False
        '
        '_btnSuTutti
        '
        Me._btnSuTutti.BackColor = System.Drawing.Color.Blue
        Me._btnSuTutti.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSuTutti.ForeColor = System.Drawing.Color.White
        Me._btnSuTutti.Location = New System.Drawing.Point(24, 172)
        Me._btnSuTutti.Name = "_btnSuTutti"
        Me._btnSuTutti.Size = New System.Drawing.Size(165, 40)
        Me._btnSuTutti.TabIndex = 12
        Me._btnSuTutti.Text = "PROMO SU TUTTI I PRODOTTI"
        Me._btnSuTutti.UseVisualStyleBackColor = False
        '
        '_lblFrecciaMarca
        '
        Me._lblFrecciaMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrecciaMarca.Location = New System.Drawing.Point(195, 264)
        Me._lblFrecciaMarca.Name = "_lblFrecciaMarca"
        Me._lblFrecciaMarca.Size = New System.Drawing.Size(32, 40)
        Me._lblFrecciaMarca.TabIndex = 17
        Me._lblFrecciaMarca.Text = "►"
        Me._lblFrecciaMarca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblFrecciaMarca.Visible = False
        '
        '_lblFrecciaCategoria
        '
        Me._lblFrecciaCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrecciaCategoria.Location = New System.Drawing.Point(195, 310)
        Me._lblFrecciaCategoria.Name = "_lblFrecciaCategoria"
        Me._lblFrecciaCategoria.Size = New System.Drawing.Size(32, 40)
        Me._lblFrecciaCategoria.TabIndex = 20
        Me._lblFrecciaCategoria.Text = "►"
        Me._lblFrecciaCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblFrecciaCategoria.Visible = False
        '
        '_lblFrecciaSingolo
        '
        Me._lblFrecciaSingolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrecciaSingolo.Location = New System.Drawing.Point(195, 218)
        Me._lblFrecciaSingolo.Name = "_lblFrecciaSingolo"
        Me._lblFrecciaSingolo.Size = New System.Drawing.Size(32, 40)
        Me._lblFrecciaSingolo.TabIndex = 14
        Me._lblFrecciaSingolo.Text = "►"
        Me._lblFrecciaSingolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblFrecciaSingolo.Visible = False
        '
        '_btnScontoAssoluto
        '
        Me._btnScontoAssoluto.BackColor = System.Drawing.Color.Green
        Me._btnScontoAssoluto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScontoAssoluto.ForeColor = System.Drawing.Color.White
        Me._btnScontoAssoluto.Location = New System.Drawing.Point(157, 435)
        Me._btnScontoAssoluto.Name = "_btnScontoAssoluto"
        Me._btnScontoAssoluto.Size = New System.Drawing.Size(165, 40)
        Me._btnScontoAssoluto.TabIndex = 26
        Me._btnScontoAssoluto.Text = "SCONTO ASSOLUTO"
        Me._btnScontoAssoluto.UseVisualStyleBackColor = False
        '
        '_btnScontoPercentuale
        '
        Me._btnScontoPercentuale.BackColor = System.Drawing.Color.DarkGray
        Me._btnScontoPercentuale.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScontoPercentuale.ForeColor = System.Drawing.Color.White
        Me._btnScontoPercentuale.Location = New System.Drawing.Point(157, 481)
        Me._btnScontoPercentuale.Name = "_btnScontoPercentuale"
        Me._btnScontoPercentuale.Size = New System.Drawing.Size(165, 40)
        Me._btnScontoPercentuale.TabIndex = 27
        Me._btnScontoPercentuale.Text = "SCONTO PERCENTUALE"
        Me._btnScontoPercentuale.UseVisualStyleBackColor = False
        '
        '_lblFrecciaTipoSconto
        '
        Me._lblFrecciaTipoSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrecciaTipoSconto.Location = New System.Drawing.Point(327, 459)
        Me._lblFrecciaTipoSconto.Name = "_lblFrecciaTipoSconto"
        Me._lblFrecciaTipoSconto.Size = New System.Drawing.Size(32, 40)
        Me._lblFrecciaTipoSconto.TabIndex = 28
        Me._lblFrecciaTipoSconto.Text = "►"
        Me._lblFrecciaTipoSconto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_chkAttiva
        '
        Me._chkAttiva.AutoSize = True
        Me._chkAttiva.BackColor = System.Drawing.Color.Silver
        Me._chkAttiva.Location = New System.Drawing.Point(483, 69)
        Me._chkAttiva.Name = "_chkAttiva"
        Me._chkAttiva.Size = New System.Drawing.Size(64, 17)
        Me._chkAttiva.TabIndex = 3
        Me._chkAttiva.Text = "ATTIVA"
        Me._chkAttiva.UseVisualStyleBackColor = False
        '
        '_lblDataDal
        '
        Me._lblDataDal.BackColor = System.Drawing.Color.White
        Me._lblDataDal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDataDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataDal.Location = New System.Drawing.Point(138, 123)
        Me._lblDataDal.Name = "_lblDataDal"
        Me._lblDataDal.Size = New System.Drawing.Size(146, 23)
        Me._lblDataDal.TabIndex = 8
        Me._lblDataDal.Text = "30 Settembre 2016"
        Me._lblDataDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDataAl
        '
        Me._lblDataAl.BackColor = System.Drawing.Color.White
        Me._lblDataAl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDataAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataAl.Location = New System.Drawing.Point(316, 123)
        Me._lblDataAl.Name = "_lblDataAl"
        Me._lblDataAl.Size = New System.Drawing.Size(146, 23)
        Me._lblDataAl.TabIndex = 10
        Me._lblDataAl.Text = "30 Settembre 2016"
        Me._lblDataAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCAl
        '
        Me._lblDESCAl.AutoSize = True
        Me._lblDESCAl.Location = New System.Drawing.Point(290, 128)
        Me._lblDESCAl.Name = "_lblDESCAl"
        Me._lblDESCAl.Size = New System.Drawing.Size(20, 13)
        Me._lblDESCAl.TabIndex = 9
        Me._lblDESCAl.Text = "AL"
        '
        '_rdbDalAl
        '
        Me._rdbDalAl.AutoSize = True
        Me._rdbDalAl.Checked = True
        Me._rdbDalAl.Location = New System.Drawing.Point(24, 126)
        Me._rdbDalAl.Name = "_rdbDalAl"
        Me._rdbDalAl.Size = New System.Drawing.Size(87, 17)
        Me._rdbDalAl.TabIndex = 7
        Me._rdbDalAl.TabStop = True
        Me._rdbDalAl.Text = "VALIDA DAL"
        Me._rdbDalAl.UseVisualStyleBackColor = True
        '
        '_rdbSempre
        '
        Me._rdbSempre.AutoSize = True
        Me._rdbSempre.Location = New System.Drawing.Point(24, 103)
        Me._rdbSempre.Name = "_rdbSempre"
        Me._rdbSempre.Size = New System.Drawing.Size(111, 17)
        Me._rdbSempre.TabIndex = 6
        Me._rdbSempre.Text = "SEMPRE VALIDA"
        Me._rdbSempre.UseVisualStyleBackColor = True
        '
        '_lblDescNote
        '
        Me._lblDescNote.AutoSize = True
        Me._lblDescNote.Location = New System.Drawing.Point(500, 280)
        Me._lblDescNote.Name = "_lblDescNote"
        Me._lblDescNote.Size = New System.Drawing.Size(37, 13)
        Me._lblDescNote.TabIndex = 30
        Me._lblDescNote.Text = "NOTE"
        '
        '_lblDESCCompreso
        '
        Me._lblDESCCompreso.Location = New System.Drawing.Point(468, 128)
        Me._lblDESCCompreso.Name = "_lblDESCCompreso"
        Me._lblDESCCompreso.Size = New System.Drawing.Size(95, 13)
        Me._lblDESCCompreso.TabIndex = 11
        Me._lblDESCCompreso.Text = "COMPRESO"
        '
        '_chkRiservata
        '
        Me._chkRiservata.AutoSize = True
        Me._chkRiservata.BackColor = System.Drawing.Color.Silver
        Me._chkRiservata.Location = New System.Drawing.Point(483, 92)
        Me._chkRiservata.Name = "_chkRiservata"
        Me._chkRiservata.Size = New System.Drawing.Size(145, 17)
        Me._chkRiservata.TabIndex = 4
        Me._chkRiservata.Text = "RISERVATA A CLIENTE"
        Me._chkRiservata.UseVisualStyleBackColor = False
        '
        '_btnPromozioniRiservate
        '
        Me._btnPromozioniRiservate.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPromozioniRiservate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPromozioniRiservate.ForeColor = System.Drawing.Color.Blue
        Me._btnPromozioniRiservate.Location = New System.Drawing.Point(655, 79)
        Me._btnPromozioniRiservate.Name = "_btnPromozioniRiservate"
        Me._btnPromozioniRiservate.Size = New System.Drawing.Size(166, 40)
        Me._btnPromozioniRiservate.TabIndex = 5
        Me._btnPromozioniRiservate.Text = "ASSOCIAZIONE CLIENTI"
        Me._btnPromozioniRiservate.UseVisualStyleBackColor = False
        '
        '_btnSuElenco
        '
        Me._btnSuElenco.BackColor = System.Drawing.Color.DarkGray
        Me._btnSuElenco.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSuElenco.ForeColor = System.Drawing.Color.White
        Me._btnSuElenco.Location = New System.Drawing.Point(24, 356)
        Me._btnSuElenco.Name = "_btnSuElenco"
        Me._btnSuElenco.Size = New System.Drawing.Size(165, 40)
        Me._btnSuElenco.TabIndex = 22
        Me._btnSuElenco.Text = "PROMO SU ELENCO"
        Me._btnSuElenco.UseVisualStyleBackColor = False
        '
        '_lblFrecciaElenco
        '
        Me._lblFrecciaElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrecciaElenco.Location = New System.Drawing.Point(195, 356)
        Me._lblFrecciaElenco.Name = "_lblFrecciaElenco"
        Me._lblFrecciaElenco.Size = New System.Drawing.Size(32, 40)
        Me._lblFrecciaElenco.TabIndex = 23
        Me._lblFrecciaElenco.Text = "►"
        Me._lblFrecciaElenco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblFrecciaElenco.Visible = False
        '
        '_txtElenco
        '
        Me._txtElenco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtElenco.Location = New System.Drawing.Point(233, 365)
        Me._txtElenco.Name = "_txtElenco"
        Me._txtElenco.Size = New System.Drawing.Size(229, 22)
        Me._txtElenco.TabIndex = 24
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
        Me._dgvElenco.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvElenco.DefaultCellStyle = DataGridViewCellStyle9
        Me._dgvElenco.Location = New System.Drawing.Point(157, 399)
        Me._dgvElenco.MultiSelect = False
        Me._dgvElenco.Name = "_dgvElenco"
        Me._dgvElenco.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvElenco.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me._dgvElenco.RowHeadersVisible = False
        Me._dgvElenco.RowTemplate.Height = 30
        Me._dgvElenco.RowTemplate.ReadOnly = True
        Me._dgvElenco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvElenco.Size = New System.Drawing.Size(663, 142)
        Me._dgvElenco.TabIndex = 25
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DATA"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "SETTORE 1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'Column0
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.Column0.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column0.HeaderText = "ID"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 80
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "PRODOTTO"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column1.HeaderText = "PRODOTTO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 250
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "PREZZO"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column2.HeaderText = "PREZZO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "SCONTO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column3.HeaderText = "SCONTO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 80
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "TIPOSCONTO"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "PREZZO SCONTATO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column5.HeaderText = "PREZZO SCONTATO"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 120
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "ELIMINA"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Red
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.Width = 50
        '
        'A048_Promozioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(832, 601)
        Me.Controls.Add(Me._txtElenco)
        Me.Controls.Add(Me._lblFrecciaElenco)
        Me.Controls.Add(Me._btnSuElenco)
        Me.Controls.Add(Me._btnPromozioniRiservate)
        Me.Controls.Add(Me._chkRiservata)
        Me.Controls.Add(Me._lblDESCCompreso)
        Me.Controls.Add(Me._rdbSempre)
        Me.Controls.Add(Me._rdbDalAl)
        Me.Controls.Add(Me._lblDataAl)
        Me.Controls.Add(Me._lblDESCAl)
        Me.Controls.Add(Me._lblDataDal)
        Me.Controls.Add(Me._chkAttiva)
        Me.Controls.Add(Me._lblFrecciaTipoSconto)
        Me.Controls.Add(Me._btnScontoPercentuale)
        Me.Controls.Add(Me._btnScontoAssoluto)
        Me.Controls.Add(Me._lblFrecciaSingolo)
        Me.Controls.Add(Me._lblFrecciaCategoria)
        Me.Controls.Add(Me._lblFrecciaMarca)
        Me.Controls.Add(Me._btnSuTutti)
        Me.Controls.Add(Me._lblProdotto)
        Me.Controls.Add(Me._lblCategoria)
        Me.Controls.Add(Me._lblMarca)
        Me.Controls.Add(Me._btnSuCategoria)
        Me.Controls.Add(Me._btnSuSingolo)
        Me.Controls.Add(Me._btnSuMarca)
        Me.Controls.Add(Me._btnRicerca)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me._lblValore)
        Me.Controls.Add(Me._lblDescNote)
        Me.Controls.Add(Me._lblDescDenominazione)
        Me.Controls.Add(Me._btnElimina)
        Me.Controls.Add(Me._btnInserisciAggiorna)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblID)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._dgvElenco)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "A048_Promozioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvElenco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblID As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciAggiorna As System.Windows.Forms.Button
    Friend WithEvents _btnElimina As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblDescDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblValore As System.Windows.Forms.Label
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _btnRicerca As System.Windows.Forms.Button
    Friend WithEvents _btnSuCategoria As System.Windows.Forms.Button
    Friend WithEvents _btnSuSingolo As System.Windows.Forms.Button
    Friend WithEvents _btnSuMarca As System.Windows.Forms.Button
    Friend WithEvents _lblMarca As System.Windows.Forms.Label
    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
    Friend WithEvents _lblProdotto As System.Windows.Forms.Label
    Friend WithEvents _btnSuTutti As System.Windows.Forms.Button
    Friend WithEvents _lblFrecciaMarca As System.Windows.Forms.Label
    Friend WithEvents _lblFrecciaCategoria As System.Windows.Forms.Label
    Friend WithEvents _lblFrecciaSingolo As System.Windows.Forms.Label
    Friend WithEvents _btnScontoAssoluto As System.Windows.Forms.Button
    Friend WithEvents _btnScontoPercentuale As System.Windows.Forms.Button
    Friend WithEvents _lblFrecciaTipoSconto As System.Windows.Forms.Label
    Friend WithEvents _chkAttiva As System.Windows.Forms.CheckBox
    Friend WithEvents _lblDataDal As System.Windows.Forms.Label
    Friend WithEvents _lblDataAl As System.Windows.Forms.Label
    Friend WithEvents _lblDESCAl As System.Windows.Forms.Label
    Friend WithEvents _rdbDalAl As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSempre As System.Windows.Forms.RadioButton
    Friend WithEvents _lblDescNote As System.Windows.Forms.Label
    Friend WithEvents _lblDESCCompreso As System.Windows.Forms.Label
    Friend WithEvents _chkRiservata As System.Windows.Forms.CheckBox
    Friend WithEvents _btnPromozioniRiservate As System.Windows.Forms.Button
    Friend WithEvents _btnSuElenco As System.Windows.Forms.Button
    Friend WithEvents _lblFrecciaElenco As System.Windows.Forms.Label
    Friend WithEvents _txtElenco As System.Windows.Forms.TextBox
    Friend WithEvents _dgvElenco As System.Windows.Forms.DataGridView
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
End Class
