<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z036_SELRILIA_Pacchetti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z036_SELRILIA_Pacchetti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me._btnGiorni = New System.Windows.Forms.Button()
        Me._btnSettimane = New System.Windows.Forms.Button()
        Me._lblFreccia = New System.Windows.Forms.Label()
        Me._lblDescNote = New System.Windows.Forms.Label()
        Me._lblDESCAlta = New System.Windows.Forms.Label()
        Me._btnMesi = New System.Windows.Forms.Button()
        Me._pcbTenda = New System.Windows.Forms.PictureBox()
        Me._pcbOmbrellone = New System.Windows.Forms.PictureBox()
        Me._pcbCabina = New System.Windows.Forms.PictureBox()
        Me._pcbParcheggio = New System.Windows.Forms.PictureBox()
        Me._pcbSdraio = New System.Windows.Forms.PictureBox()
        Me._pcbSedia = New System.Windows.Forms.PictureBox()
        Me._pcbPoltrona = New System.Windows.Forms.PictureBox()
        Me._lblTenda = New System.Windows.Forms.Label()
        Me._lblOmbrellone = New System.Windows.Forms.Label()
        Me._lblCabina = New System.Windows.Forms.Label()
        Me._lblParcheggio = New System.Windows.Forms.Label()
        Me._lblPoltrona = New System.Windows.Forms.Label()
        Me._lblSdraio = New System.Windows.Forms.Label()
        Me._lblSedia = New System.Windows.Forms.Label()
        Me._lblDESCContenuto = New System.Windows.Forms.Label()
        Me._lblDESCPrezzoPerStagione = New System.Windows.Forms.Label()
        Me._lblDESCMedioAlta = New System.Windows.Forms.Label()
        Me._lblDESCMedia = New System.Windows.Forms.Label()
        Me._lblDESCBassa = New System.Windows.Forms.Label()
        Me._lblDESCMedioBassa = New System.Windows.Forms.Label()
        Me._lblAlta = New System.Windows.Forms.Label()
        Me._lblMedioAlta = New System.Windows.Forms.Label()
        Me._lblMedia = New System.Windows.Forms.Label()
        Me._lblMedioBassa = New System.Windows.Forms.Label()
        Me._lblBassa = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me._pcbOmbrelloneMeno = New System.Windows.Forms.PictureBox()
        Me._pcbTendaMeno = New System.Windows.Forms.PictureBox()
        Me._pcbCabinaMeno = New System.Windows.Forms.PictureBox()
        Me._pcbParcheggioMeno = New System.Windows.Forms.PictureBox()
        Me._pcbSdraioMeno = New System.Windows.Forms.PictureBox()
        Me._pcbSediaMeno = New System.Windows.Forms.PictureBox()
        Me._pcbPoltronaMeno = New System.Windows.Forms.PictureBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me._pcbTenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbOmbrellone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbCabina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbParcheggio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbSdraio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbSedia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPoltrona, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbOmbrelloneMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbTendaMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbCabinaMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbParcheggioMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbSdraioMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbSediaMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPoltronaMeno, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._lblTitolo.Text = "CONFIGURAZIONE PACCHETTI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblID
        '
        Me._lblID.BackColor = System.Drawing.Color.Salmon
        Me._lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblID.Location = New System.Drawing.Point(652, 65)
        Me._lblID.Name = "_lblID"
        Me._lblID.Size = New System.Drawing.Size(169, 23)
        Me._lblID.TabIndex = 1
        Me._lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblID.Visible = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(741, 480)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 35
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 480)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 31
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnInserisciAggiorna
        '
        Me._btnInserisciAggiorna.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnInserisciAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnInserisciAggiorna.ForeColor = System.Drawing.Color.Blue
        Me._btnInserisciAggiorna.Location = New System.Drawing.Point(483, 480)
        Me._btnInserisciAggiorna.Name = "_btnInserisciAggiorna"
        Me._btnInserisciAggiorna.Size = New System.Drawing.Size(80, 40)
        Me._btnInserisciAggiorna.TabIndex = 32
        Me._btnInserisciAggiorna.Text = "INSERISCI"
        Me._btnInserisciAggiorna.UseVisualStyleBackColor = False
        '
        '_btnElimina
        '
        Me._btnElimina.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnElimina.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnElimina.ForeColor = System.Drawing.Color.Blue
        Me._btnElimina.Location = New System.Drawing.Point(655, 480)
        Me._btnElimina.Name = "_btnElimina"
        Me._btnElimina.Size = New System.Drawing.Size(80, 40)
        Me._btnElimina.TabIndex = 34
        Me._btnElimina.Text = "ELIMINA"
        Me._btnElimina.UseVisualStyleBackColor = False
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.AutoSize = True
        Me._lblDescDenominazione.Location = New System.Drawing.Point(21, 70)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(98, 13)
        Me._lblDescDenominazione.TabIndex = 2
        Me._lblDescDenominazione.Text = "DENOMINAZIONE"
        '
        '_lblValore
        '
        Me._lblValore.BackColor = System.Drawing.Color.White
        Me._lblValore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValore.Location = New System.Drawing.Point(309, 383)
        Me._lblValore.Name = "_lblValore"
        Me._lblValore.Size = New System.Drawing.Size(119, 23)
        Me._lblValore.TabIndex = 28
        Me._lblValore.Text = "1"
        Me._lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtNote
        '
        Me._txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtNote.Location = New System.Drawing.Point(494, 336)
        Me._txtNote.Multiline = True
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(327, 63)
        Me._txtNote.TabIndex = 30
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtDenominazione.Location = New System.Drawing.Point(138, 66)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(336, 20)
        Me._txtDenominazione.TabIndex = 3
        '
        '_btnRicerca
        '
        Me._btnRicerca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRicerca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRicerca.ForeColor = System.Drawing.Color.Blue
        Me._btnRicerca.Location = New System.Drawing.Point(569, 480)
        Me._btnRicerca.Name = "_btnRicerca"
        Me._btnRicerca.Size = New System.Drawing.Size(80, 40)
        Me._btnRicerca.TabIndex = 33
        Me._btnRicerca.Text = "RICERCA"
        Me._btnRicerca.UseVisualStyleBackColor = False
        '
        '_btnGiorni
        '
        Me._btnGiorni.BackColor = System.Drawing.Color.Green
        Me._btnGiorni.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnGiorni.ForeColor = System.Drawing.Color.White
        Me._btnGiorni.Location = New System.Drawing.Point(138, 328)
        Me._btnGiorni.Name = "_btnGiorni"
        Me._btnGiorni.Size = New System.Drawing.Size(127, 40)
        Me._btnGiorni.TabIndex = 24
        Me._btnGiorni.Text = "GIORNI"
        Me._btnGiorni.UseVisualStyleBackColor = False
        '
        '_btnSettimane
        '
        Me._btnSettimane.BackColor = System.Drawing.Color.DarkGray
        Me._btnSettimane.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSettimane.ForeColor = System.Drawing.Color.White
        Me._btnSettimane.Location = New System.Drawing.Point(138, 374)
        Me._btnSettimane.Name = "_btnSettimane"
        Me._btnSettimane.Size = New System.Drawing.Size(127, 40)
        Me._btnSettimane.TabIndex = 25
        Me._btnSettimane.Text = "SETTIMANE"
        Me._btnSettimane.UseVisualStyleBackColor = False
        '
        '_lblFreccia
        '
        Me._lblFreccia.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFreccia.Location = New System.Drawing.Point(271, 374)
        Me._lblFreccia.Name = "_lblFreccia"
        Me._lblFreccia.Size = New System.Drawing.Size(32, 40)
        Me._lblFreccia.TabIndex = 27
        Me._lblFreccia.Text = "►"
        Me._lblFreccia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescNote
        '
        Me._lblDescNote.AutoSize = True
        Me._lblDescNote.Location = New System.Drawing.Point(491, 315)
        Me._lblDescNote.Name = "_lblDescNote"
        Me._lblDescNote.Size = New System.Drawing.Size(37, 13)
        Me._lblDescNote.TabIndex = 29
        Me._lblDescNote.Text = "NOTE"
        '
        '_lblDESCAlta
        '
        Me._lblDESCAlta.Location = New System.Drawing.Point(536, 139)
        Me._lblDESCAlta.Name = "_lblDESCAlta"
        Me._lblDESCAlta.Size = New System.Drawing.Size(139, 13)
        Me._lblDESCAlta.TabIndex = 13
        Me._lblDESCAlta.Text = "ALTA"
        '
        '_btnMesi
        '
        Me._btnMesi.BackColor = System.Drawing.Color.DarkGray
        Me._btnMesi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnMesi.ForeColor = System.Drawing.Color.White
        Me._btnMesi.Location = New System.Drawing.Point(138, 420)
        Me._btnMesi.Name = "_btnMesi"
        Me._btnMesi.Size = New System.Drawing.Size(127, 40)
        Me._btnMesi.TabIndex = 26
        Me._btnMesi.Text = "MESI"
        Me._btnMesi.UseVisualStyleBackColor = False
        '
        '_pcbTenda
        '
        Me._pcbTenda.BackColor = System.Drawing.Color.White
        Me._pcbTenda.BackgroundImage = CType(resources.GetObject("_pcbTenda.BackgroundImage"), System.Drawing.Image)
        Me._pcbTenda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbTenda.Location = New System.Drawing.Point(178, 156)
        Me._pcbTenda.Name = "_pcbTenda"
        Me._pcbTenda.Size = New System.Drawing.Size(76, 40)
        Me._pcbTenda.TabIndex = 41
        Me._pcbTenda.TabStop = False
        '
        '_pcbOmbrellone
        '
        Me._pcbOmbrellone.BackColor = System.Drawing.Color.White
        Me._pcbOmbrellone.BackgroundImage = CType(resources.GetObject("_pcbOmbrellone.BackgroundImage"), System.Drawing.Image)
        Me._pcbOmbrellone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbOmbrellone.Location = New System.Drawing.Point(178, 110)
        Me._pcbOmbrellone.Name = "_pcbOmbrellone"
        Me._pcbOmbrellone.Size = New System.Drawing.Size(76, 40)
        Me._pcbOmbrellone.TabIndex = 42
        Me._pcbOmbrellone.TabStop = False
        '
        '_pcbCabina
        '
        Me._pcbCabina.BackColor = System.Drawing.Color.White
        Me._pcbCabina.BackgroundImage = CType(resources.GetObject("_pcbCabina.BackgroundImage"), System.Drawing.Image)
        Me._pcbCabina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbCabina.Location = New System.Drawing.Point(178, 202)
        Me._pcbCabina.Name = "_pcbCabina"
        Me._pcbCabina.Size = New System.Drawing.Size(76, 40)
        Me._pcbCabina.TabIndex = 43
        Me._pcbCabina.TabStop = False
        '
        '_pcbParcheggio
        '
        Me._pcbParcheggio.BackColor = System.Drawing.Color.White
        Me._pcbParcheggio.BackgroundImage = CType(resources.GetObject("_pcbParcheggio.BackgroundImage"), System.Drawing.Image)
        Me._pcbParcheggio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbParcheggio.Location = New System.Drawing.Point(178, 248)
        Me._pcbParcheggio.Name = "_pcbParcheggio"
        Me._pcbParcheggio.Size = New System.Drawing.Size(76, 40)
        Me._pcbParcheggio.TabIndex = 44
        Me._pcbParcheggio.TabStop = False
        '
        '_pcbSdraio
        '
        Me._pcbSdraio.BackColor = System.Drawing.Color.White
        Me._pcbSdraio.BackgroundImage = CType(resources.GetObject("_pcbSdraio.BackgroundImage"), System.Drawing.Image)
        Me._pcbSdraio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbSdraio.Location = New System.Drawing.Point(348, 110)
        Me._pcbSdraio.Name = "_pcbSdraio"
        Me._pcbSdraio.Size = New System.Drawing.Size(76, 40)
        Me._pcbSdraio.TabIndex = 45
        Me._pcbSdraio.TabStop = False
        '
        '_pcbSedia
        '
        Me._pcbSedia.BackColor = System.Drawing.Color.White
        Me._pcbSedia.BackgroundImage = CType(resources.GetObject("_pcbSedia.BackgroundImage"), System.Drawing.Image)
        Me._pcbSedia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbSedia.Location = New System.Drawing.Point(348, 156)
        Me._pcbSedia.Name = "_pcbSedia"
        Me._pcbSedia.Size = New System.Drawing.Size(76, 40)
        Me._pcbSedia.TabIndex = 46
        Me._pcbSedia.TabStop = False
        '
        '_pcbPoltrona
        '
        Me._pcbPoltrona.BackColor = System.Drawing.Color.White
        Me._pcbPoltrona.BackgroundImage = CType(resources.GetObject("_pcbPoltrona.BackgroundImage"), System.Drawing.Image)
        Me._pcbPoltrona.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbPoltrona.Location = New System.Drawing.Point(348, 202)
        Me._pcbPoltrona.Name = "_pcbPoltrona"
        Me._pcbPoltrona.Size = New System.Drawing.Size(76, 40)
        Me._pcbPoltrona.TabIndex = 47
        Me._pcbPoltrona.TabStop = False
        '
        '_lblTenda
        '
        Me._lblTenda.BackColor = System.Drawing.Color.White
        Me._lblTenda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTenda.Location = New System.Drawing.Point(139, 156)
        Me._lblTenda.Name = "_lblTenda"
        Me._lblTenda.Size = New System.Drawing.Size(42, 40)
        Me._lblTenda.TabIndex = 6
        Me._lblTenda.Text = "0"
        Me._lblTenda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblOmbrellone
        '
        Me._lblOmbrellone.BackColor = System.Drawing.Color.White
        Me._lblOmbrellone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOmbrellone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOmbrellone.Location = New System.Drawing.Point(139, 110)
        Me._lblOmbrellone.Name = "_lblOmbrellone"
        Me._lblOmbrellone.Size = New System.Drawing.Size(42, 40)
        Me._lblOmbrellone.TabIndex = 5
        Me._lblOmbrellone.Text = "0"
        Me._lblOmbrellone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCabina
        '
        Me._lblCabina.BackColor = System.Drawing.Color.White
        Me._lblCabina.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCabina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCabina.Location = New System.Drawing.Point(139, 202)
        Me._lblCabina.Name = "_lblCabina"
        Me._lblCabina.Size = New System.Drawing.Size(42, 40)
        Me._lblCabina.TabIndex = 7
        Me._lblCabina.Text = "0"
        Me._lblCabina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblParcheggio
        '
        Me._lblParcheggio.BackColor = System.Drawing.Color.White
        Me._lblParcheggio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParcheggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParcheggio.Location = New System.Drawing.Point(139, 248)
        Me._lblParcheggio.Name = "_lblParcheggio"
        Me._lblParcheggio.Size = New System.Drawing.Size(42, 40)
        Me._lblParcheggio.TabIndex = 8
        Me._lblParcheggio.Text = "0"
        Me._lblParcheggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPoltrona
        '
        Me._lblPoltrona.BackColor = System.Drawing.Color.White
        Me._lblPoltrona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPoltrona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPoltrona.Location = New System.Drawing.Point(312, 202)
        Me._lblPoltrona.Name = "_lblPoltrona"
        Me._lblPoltrona.Size = New System.Drawing.Size(42, 40)
        Me._lblPoltrona.TabIndex = 11
        Me._lblPoltrona.Text = "0"
        Me._lblPoltrona.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSdraio
        '
        Me._lblSdraio.BackColor = System.Drawing.Color.White
        Me._lblSdraio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSdraio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSdraio.Location = New System.Drawing.Point(312, 110)
        Me._lblSdraio.Name = "_lblSdraio"
        Me._lblSdraio.Size = New System.Drawing.Size(42, 40)
        Me._lblSdraio.TabIndex = 9
        Me._lblSdraio.Text = "0"
        Me._lblSdraio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSedia
        '
        Me._lblSedia.BackColor = System.Drawing.Color.White
        Me._lblSedia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSedia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSedia.Location = New System.Drawing.Point(312, 156)
        Me._lblSedia.Name = "_lblSedia"
        Me._lblSedia.Size = New System.Drawing.Size(42, 40)
        Me._lblSedia.TabIndex = 10
        Me._lblSedia.Text = "0"
        Me._lblSedia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCContenuto
        '
        Me._lblDESCContenuto.AutoSize = True
        Me._lblDESCContenuto.Location = New System.Drawing.Point(21, 102)
        Me._lblDESCContenuto.Name = "_lblDESCContenuto"
        Me._lblDESCContenuto.Size = New System.Drawing.Size(75, 13)
        Me._lblDESCContenuto.TabIndex = 4
        Me._lblDESCContenuto.Text = "CONTENUTO"
        '
        '_lblDESCPrezzoPerStagione
        '
        Me._lblDESCPrezzoPerStagione.AutoSize = True
        Me._lblDESCPrezzoPerStagione.Location = New System.Drawing.Point(480, 102)
        Me._lblDESCPrezzoPerStagione.Name = "_lblDESCPrezzoPerStagione"
        Me._lblDESCPrezzoPerStagione.Size = New System.Drawing.Size(134, 13)
        Me._lblDESCPrezzoPerStagione.TabIndex = 12
        Me._lblDESCPrezzoPerStagione.Text = "PREZZO PER STAGIONE"
        '
        '_lblDESCMedioAlta
        '
        Me._lblDESCMedioAlta.Location = New System.Drawing.Point(536, 171)
        Me._lblDESCMedioAlta.Name = "_lblDESCMedioAlta"
        Me._lblDESCMedioAlta.Size = New System.Drawing.Size(139, 13)
        Me._lblDESCMedioAlta.TabIndex = 15
        Me._lblDESCMedioAlta.Text = "MEDIO - ALTA"
        '
        '_lblDESCMedia
        '
        Me._lblDESCMedia.Location = New System.Drawing.Point(536, 202)
        Me._lblDESCMedia.Name = "_lblDESCMedia"
        Me._lblDESCMedia.Size = New System.Drawing.Size(139, 13)
        Me._lblDESCMedia.TabIndex = 17
        Me._lblDESCMedia.Text = "MEDIA"
        '
        '_lblDESCBassa
        '
        Me._lblDESCBassa.Location = New System.Drawing.Point(536, 267)
        Me._lblDESCBassa.Name = "_lblDESCBassa"
        Me._lblDESCBassa.Size = New System.Drawing.Size(139, 13)
        Me._lblDESCBassa.TabIndex = 21
        Me._lblDESCBassa.Text = "BASSA"
        '
        '_lblDESCMedioBassa
        '
        Me._lblDESCMedioBassa.Location = New System.Drawing.Point(536, 235)
        Me._lblDESCMedioBassa.Name = "_lblDESCMedioBassa"
        Me._lblDESCMedioBassa.Size = New System.Drawing.Size(139, 13)
        Me._lblDESCMedioBassa.TabIndex = 19
        Me._lblDESCMedioBassa.Text = "MEDIO - BASSA"
        '
        '_lblAlta
        '
        Me._lblAlta.BackColor = System.Drawing.Color.Red
        Me._lblAlta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAlta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAlta.ForeColor = System.Drawing.Color.White
        Me._lblAlta.Location = New System.Drawing.Point(674, 134)
        Me._lblAlta.Name = "_lblAlta"
        Me._lblAlta.Size = New System.Drawing.Size(119, 23)
        Me._lblAlta.TabIndex = 14
        Me._lblAlta.Text = "0"
        Me._lblAlta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMedioAlta
        '
        Me._lblMedioAlta.BackColor = System.Drawing.Color.Pink
        Me._lblMedioAlta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblMedioAlta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMedioAlta.Location = New System.Drawing.Point(674, 166)
        Me._lblMedioAlta.Name = "_lblMedioAlta"
        Me._lblMedioAlta.Size = New System.Drawing.Size(119, 23)
        Me._lblMedioAlta.TabIndex = 16
        Me._lblMedioAlta.Text = "0"
        Me._lblMedioAlta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMedia
        '
        Me._lblMedia.BackColor = System.Drawing.Color.White
        Me._lblMedia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblMedia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMedia.Location = New System.Drawing.Point(674, 197)
        Me._lblMedia.Name = "_lblMedia"
        Me._lblMedia.Size = New System.Drawing.Size(119, 23)
        Me._lblMedia.TabIndex = 18
        Me._lblMedia.Text = "0"
        Me._lblMedia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMedioBassa
        '
        Me._lblMedioBassa.BackColor = System.Drawing.Color.LightGreen
        Me._lblMedioBassa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblMedioBassa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMedioBassa.Location = New System.Drawing.Point(674, 230)
        Me._lblMedioBassa.Name = "_lblMedioBassa"
        Me._lblMedioBassa.Size = New System.Drawing.Size(119, 23)
        Me._lblMedioBassa.TabIndex = 20
        Me._lblMedioBassa.Text = "0"
        Me._lblMedioBassa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblBassa
        '
        Me._lblBassa.BackColor = System.Drawing.Color.Green
        Me._lblBassa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblBassa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBassa.ForeColor = System.Drawing.Color.White
        Me._lblBassa.Location = New System.Drawing.Point(674, 262)
        Me._lblBassa.Name = "_lblBassa"
        Me._lblBassa.Size = New System.Drawing.Size(119, 23)
        Me._lblBassa.TabIndex = 22
        Me._lblBassa.Text = "0"
        Me._lblBassa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(21, 315)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "DURATA"
        '
        '_pcbOmbrelloneMeno
        '
        Me._pcbOmbrelloneMeno.BackColor = System.Drawing.Color.White
        Me._pcbOmbrelloneMeno.BackgroundImage = CType(resources.GetObject("_pcbOmbrelloneMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbOmbrelloneMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbOmbrelloneMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbOmbrelloneMeno.Location = New System.Drawing.Point(253, 110)
        Me._pcbOmbrelloneMeno.Name = "_pcbOmbrelloneMeno"
        Me._pcbOmbrelloneMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbOmbrelloneMeno.TabIndex = 48
        Me._pcbOmbrelloneMeno.TabStop = False
        '
        '_pcbTendaMeno
        '
        Me._pcbTendaMeno.BackColor = System.Drawing.Color.White
        Me._pcbTendaMeno.BackgroundImage = CType(resources.GetObject("_pcbTendaMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbTendaMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbTendaMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbTendaMeno.Location = New System.Drawing.Point(253, 156)
        Me._pcbTendaMeno.Name = "_pcbTendaMeno"
        Me._pcbTendaMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbTendaMeno.TabIndex = 49
        Me._pcbTendaMeno.TabStop = False
        '
        '_pcbCabinaMeno
        '
        Me._pcbCabinaMeno.BackColor = System.Drawing.Color.White
        Me._pcbCabinaMeno.BackgroundImage = CType(resources.GetObject("_pcbCabinaMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbCabinaMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbCabinaMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbCabinaMeno.Location = New System.Drawing.Point(253, 202)
        Me._pcbCabinaMeno.Name = "_pcbCabinaMeno"
        Me._pcbCabinaMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbCabinaMeno.TabIndex = 50
        Me._pcbCabinaMeno.TabStop = False
        '
        '_pcbParcheggioMeno
        '
        Me._pcbParcheggioMeno.BackColor = System.Drawing.Color.White
        Me._pcbParcheggioMeno.BackgroundImage = CType(resources.GetObject("_pcbParcheggioMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbParcheggioMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbParcheggioMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbParcheggioMeno.Location = New System.Drawing.Point(253, 248)
        Me._pcbParcheggioMeno.Name = "_pcbParcheggioMeno"
        Me._pcbParcheggioMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbParcheggioMeno.TabIndex = 51
        Me._pcbParcheggioMeno.TabStop = False
        '
        '_pcbSdraioMeno
        '
        Me._pcbSdraioMeno.BackColor = System.Drawing.Color.White
        Me._pcbSdraioMeno.BackgroundImage = CType(resources.GetObject("_pcbSdraioMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbSdraioMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbSdraioMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbSdraioMeno.Location = New System.Drawing.Point(420, 110)
        Me._pcbSdraioMeno.Name = "_pcbSdraioMeno"
        Me._pcbSdraioMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbSdraioMeno.TabIndex = 52
        Me._pcbSdraioMeno.TabStop = False
        '
        '_pcbSediaMeno
        '
        Me._pcbSediaMeno.BackColor = System.Drawing.Color.White
        Me._pcbSediaMeno.BackgroundImage = CType(resources.GetObject("_pcbSediaMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbSediaMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbSediaMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbSediaMeno.Location = New System.Drawing.Point(420, 156)
        Me._pcbSediaMeno.Name = "_pcbSediaMeno"
        Me._pcbSediaMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbSediaMeno.TabIndex = 53
        Me._pcbSediaMeno.TabStop = False
        '
        '_pcbPoltronaMeno
        '
        Me._pcbPoltronaMeno.BackColor = System.Drawing.Color.White
        Me._pcbPoltronaMeno.BackgroundImage = CType(resources.GetObject("_pcbPoltronaMeno.BackgroundImage"), System.Drawing.Image)
        Me._pcbPoltronaMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbPoltronaMeno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pcbPoltronaMeno.Location = New System.Drawing.Point(420, 202)
        Me._pcbPoltronaMeno.Name = "_pcbPoltronaMeno"
        Me._pcbPoltronaMeno.Size = New System.Drawing.Size(42, 40)
        Me._pcbPoltronaMeno.TabIndex = 54
        Me._pcbPoltronaMeno.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "SETTORE 5"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "SETTORE 4"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn4.HeaderText = "SETTORE 3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn5.HeaderText = "SETTORE 2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn6.HeaderText = "SETTORE 1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Z036_SELRILIA_Pacchetti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(834, 532)
        Me.Controls.Add(Me._pcbPoltronaMeno)
        Me.Controls.Add(Me._pcbSediaMeno)
        Me.Controls.Add(Me._pcbSdraioMeno)
        Me.Controls.Add(Me._pcbParcheggioMeno)
        Me.Controls.Add(Me._pcbCabinaMeno)
        Me.Controls.Add(Me._pcbTendaMeno)
        Me.Controls.Add(Me._pcbOmbrelloneMeno)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me._lblBassa)
        Me.Controls.Add(Me._lblMedioBassa)
        Me.Controls.Add(Me._lblMedia)
        Me.Controls.Add(Me._lblMedioAlta)
        Me.Controls.Add(Me._lblAlta)
        Me.Controls.Add(Me._lblDESCMedioBassa)
        Me.Controls.Add(Me._lblDESCBassa)
        Me.Controls.Add(Me._lblDESCMedia)
        Me.Controls.Add(Me._lblDESCMedioAlta)
        Me.Controls.Add(Me._lblDESCPrezzoPerStagione)
        Me.Controls.Add(Me._lblDESCContenuto)
        Me.Controls.Add(Me._lblSedia)
        Me.Controls.Add(Me._lblSdraio)
        Me.Controls.Add(Me._lblPoltrona)
        Me.Controls.Add(Me._lblParcheggio)
        Me.Controls.Add(Me._lblCabina)
        Me.Controls.Add(Me._lblOmbrellone)
        Me.Controls.Add(Me._lblTenda)
        Me.Controls.Add(Me._pcbPoltrona)
        Me.Controls.Add(Me._pcbSedia)
        Me.Controls.Add(Me._pcbSdraio)
        Me.Controls.Add(Me._pcbParcheggio)
        Me.Controls.Add(Me._pcbCabina)
        Me.Controls.Add(Me._pcbOmbrellone)
        Me.Controls.Add(Me._pcbTenda)
        Me.Controls.Add(Me._btnMesi)
        Me.Controls.Add(Me._lblDESCAlta)
        Me.Controls.Add(Me._lblFreccia)
        Me.Controls.Add(Me._btnSettimane)
        Me.Controls.Add(Me._btnGiorni)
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
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Z036_SELRILIA_Pacchetti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbTenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbOmbrellone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbCabina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbParcheggio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbSdraio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbSedia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPoltrona, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbOmbrelloneMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbTendaMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbCabinaMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbParcheggioMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbSdraioMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbSediaMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPoltronaMeno, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents _btnGiorni As System.Windows.Forms.Button
    Friend WithEvents _btnSettimane As System.Windows.Forms.Button
    Friend WithEvents _lblFreccia As System.Windows.Forms.Label
    Friend WithEvents _lblDescNote As System.Windows.Forms.Label
    Friend WithEvents _lblDESCAlta As System.Windows.Forms.Label
    Friend WithEvents _btnMesi As System.Windows.Forms.Button
    Friend WithEvents _pcbTenda As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbOmbrellone As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbCabina As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbParcheggio As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbSdraio As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbSedia As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPoltrona As System.Windows.Forms.PictureBox
    Friend WithEvents _lblTenda As System.Windows.Forms.Label
    Friend WithEvents _lblOmbrellone As System.Windows.Forms.Label
    Friend WithEvents _lblCabina As System.Windows.Forms.Label
    Friend WithEvents _lblParcheggio As System.Windows.Forms.Label
    Friend WithEvents _lblPoltrona As System.Windows.Forms.Label
    Friend WithEvents _lblSdraio As System.Windows.Forms.Label
    Friend WithEvents _lblSedia As System.Windows.Forms.Label
    Friend WithEvents _lblDESCContenuto As System.Windows.Forms.Label
    Friend WithEvents _lblDESCPrezzoPerStagione As System.Windows.Forms.Label
    Friend WithEvents _lblDESCMedioAlta As System.Windows.Forms.Label
    Friend WithEvents _lblDESCMedia As System.Windows.Forms.Label
    Friend WithEvents _lblDESCBassa As System.Windows.Forms.Label
    Friend WithEvents _lblDESCMedioBassa As System.Windows.Forms.Label
    Friend WithEvents _lblAlta As System.Windows.Forms.Label
    Friend WithEvents _lblMedioAlta As System.Windows.Forms.Label
    Friend WithEvents _lblMedia As System.Windows.Forms.Label
    Friend WithEvents _lblMedioBassa As System.Windows.Forms.Label
    Friend WithEvents _lblBassa As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _pcbOmbrelloneMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbTendaMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbCabinaMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbParcheggioMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbSdraioMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbSediaMeno As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPoltronaMeno As System.Windows.Forms.PictureBox
End Class
