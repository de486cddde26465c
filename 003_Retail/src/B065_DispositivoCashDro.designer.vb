Partial Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B065_DispositivoCashDro))
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me._pcbLogo = New System.Windows.Forms.PictureBox
        Me._lblEuro2 = New System.Windows.Forms.Label
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._lblDepositoDESC = New System.Windows.Forms.Label
        Me._lblDEPOSITO = New System.Windows.Forms.Label
        Me._lblTOTALESCONTRINODesc = New System.Windows.Forms.Label
        Me._lblTOTALESCONTRINO = New System.Windows.Forms.Label
        Me._lblEuro1 = New System.Windows.Forms.Label
        Me._lblCAMBIODesc = New System.Windows.Forms.Label
        Me._lblCAMBIO = New System.Windows.Forms.Label
        Me._lblEuro3 = New System.Windows.Forms.Label
        Me._panINVENTARIO = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._chbVediCassetto = New System.Windows.Forms.CheckBox
        Me._lblCount_05000 = New System.Windows.Forms.Label
        Me._lblCount_CST_COIN = New System.Windows.Forms.Label
        Me._lblCount_00200 = New System.Windows.Forms.Label
        Me._lblCount_CST_NOTE = New System.Windows.Forms.Label
        Me._lblLevel_CST_COIN = New System.Windows.Forms.Label
        Me._lblLevel_CST_NOTE = New System.Windows.Forms.Label
        Me._pcb_CST_COIN = New System.Windows.Forms.Label
        Me._pcb_CST_NOTE = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._lblTotCassetto = New System.Windows.Forms.Label
        Me._lblDescTotCassetto = New System.Windows.Forms.Label
        Me._lblLegenda_05 = New System.Windows.Forms.Label
        Me._lblLegenda_04 = New System.Windows.Forms.Label
        Me._lblLegenda_03 = New System.Windows.Forms.Label
        Me._lblLegenda_02 = New System.Windows.Forms.Label
        Me._lblLegenda_01 = New System.Windows.Forms.Label
        Me._lblLegenda_00 = New System.Windows.Forms.Label
        Me._lblDescTotale = New System.Windows.Forms.Label
        Me._lblDescTotMonete = New System.Windows.Forms.Label
        Me._lblDescTotBanconote = New System.Windows.Forms.Label
        Me._lblTotale = New System.Windows.Forms.Label
        Me._lblTotMonete = New System.Windows.Forms.Label
        Me._lblTotBanconote = New System.Windows.Forms.Label
        Me._lblCount_00100 = New System.Windows.Forms.Label
        Me._lblCount_00050 = New System.Windows.Forms.Label
        Me._lblCount_00020 = New System.Windows.Forms.Label
        Me._lblCount_00010 = New System.Windows.Forms.Label
        Me._lblCount_00005 = New System.Windows.Forms.Label
        Me._lblCount_00002 = New System.Windows.Forms.Label
        Me._lblCount_00001 = New System.Windows.Forms.Label
        Me._lblCount_50000 = New System.Windows.Forms.Label
        Me._lblCount_20000 = New System.Windows.Forms.Label
        Me._lblCount_10000 = New System.Windows.Forms.Label
        Me._lblCount_02000 = New System.Windows.Forms.Label
        Me._lblCount_01000 = New System.Windows.Forms.Label
        Me._lblCount_00500 = New System.Windows.Forms.Label
        Me._lblLevel_50000 = New System.Windows.Forms.Label
        Me._lblLevel_20000 = New System.Windows.Forms.Label
        Me._lblLevel_10000 = New System.Windows.Forms.Label
        Me._lblLevel_05000 = New System.Windows.Forms.Label
        Me._lblLevel_02000 = New System.Windows.Forms.Label
        Me._lblLevel_01000 = New System.Windows.Forms.Label
        Me._lblLevel_00500 = New System.Windows.Forms.Label
        Me._lblLevel_00200 = New System.Windows.Forms.Label
        Me._lblLevel_00100 = New System.Windows.Forms.Label
        Me._lblLevel_00050 = New System.Windows.Forms.Label
        Me._lblLevel_00020 = New System.Windows.Forms.Label
        Me._lblLevel_00010 = New System.Windows.Forms.Label
        Me._lblLevel_00005 = New System.Windows.Forms.Label
        Me._lblLevel_00002 = New System.Windows.Forms.Label
        Me._lblLevel_00001 = New System.Windows.Forms.Label
        Me._pcb_00200 = New System.Windows.Forms.PictureBox
        Me._pcb_00100 = New System.Windows.Forms.PictureBox
        Me._pcb_00050 = New System.Windows.Forms.PictureBox
        Me._pcb_00020 = New System.Windows.Forms.PictureBox
        Me._pcb_00010 = New System.Windows.Forms.PictureBox
        Me._pcb_00005 = New System.Windows.Forms.PictureBox
        Me._pcb_00002 = New System.Windows.Forms.PictureBox
        Me._pcb_00001 = New System.Windows.Forms.PictureBox
        Me._pcb_50000 = New System.Windows.Forms.PictureBox
        Me._pcb_20000 = New System.Windows.Forms.PictureBox
        Me._pcb_10000 = New System.Windows.Forms.PictureBox
        Me._pcb_05000 = New System.Windows.Forms.PictureBox
        Me._pcb_02000 = New System.Windows.Forms.PictureBox
        Me._pcb_01000 = New System.Windows.Forms.PictureBox
        Me._pcb_00500 = New System.Windows.Forms.PictureBox
        Me._btnPrelievo = New System.Windows.Forms.Button
        Me._btnIncasso = New System.Windows.Forms.Button
        Me._btnTrasfToCass = New System.Windows.Forms.Button
        Me._btnTermina = New System.Windows.Forms.Button
        Me._panArchiviazione = New System.Windows.Forms.Panel
        Me._rtbOutput = New System.Windows.Forms.RichTextBox
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panINVENTARIO.SuspendLayout()
        CType(Me._pcb_00200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_50000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_20000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_10000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_05000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_02000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_01000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00500, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panArchiviazione.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(772, 558)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_pcbLogo
        '
        Me._pcbLogo.BackgroundImage = CType(resources.GetObject("_pcbLogo.BackgroundImage"), System.Drawing.Image)
        Me._pcbLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbLogo.Location = New System.Drawing.Point(12, 12)
        Me._pcbLogo.Name = "_pcbLogo"
        Me._pcbLogo.Size = New System.Drawing.Size(228, 65)
        Me._pcbLogo.TabIndex = 11
        Me._pcbLogo.TabStop = False
        '
        '_lblEuro2
        '
        Me._lblEuro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro2.ForeColor = System.Drawing.Color.Black
        Me._lblEuro2.Location = New System.Drawing.Point(642, 31)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro2.TabIndex = 12
        Me._lblEuro2.Text = "€"
        Me._lblEuro2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tmrCONTROLLER
        '
        Me._tmrCONTROLLER.Interval = 1000
        '
        '_lblDepositoDESC
        '
        Me._lblDepositoDESC.BackColor = System.Drawing.Color.Silver
        Me._lblDepositoDESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDepositoDESC.ForeColor = System.Drawing.Color.Black
        Me._lblDepositoDESC.Location = New System.Drawing.Point(487, 9)
        Me._lblDepositoDESC.Name = "_lblDepositoDESC"
        Me._lblDepositoDESC.Size = New System.Drawing.Size(140, 20)
        Me._lblDepositoDESC.TabIndex = 83
        Me._lblDepositoDESC.Text = "DEPOSITO"
        Me._lblDepositoDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDEPOSITO
        '
        Me._lblDEPOSITO.BackColor = System.Drawing.Color.Blue
        Me._lblDEPOSITO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDEPOSITO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDEPOSITO.ForeColor = System.Drawing.Color.White
        Me._lblDEPOSITO.Location = New System.Drawing.Point(476, 31)
        Me._lblDEPOSITO.Name = "_lblDEPOSITO"
        Me._lblDEPOSITO.Size = New System.Drawing.Size(160, 40)
        Me._lblDEPOSITO.TabIndex = 82
        Me._lblDEPOSITO.Text = "0"
        Me._lblDEPOSITO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTOTALESCONTRINODesc
        '
        Me._lblTOTALESCONTRINODesc.BackColor = System.Drawing.Color.Silver
        Me._lblTOTALESCONTRINODesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALESCONTRINODesc.ForeColor = System.Drawing.Color.Black
        Me._lblTOTALESCONTRINODesc.Location = New System.Drawing.Point(275, 9)
        Me._lblTOTALESCONTRINODesc.Name = "_lblTOTALESCONTRINODesc"
        Me._lblTOTALESCONTRINODesc.Size = New System.Drawing.Size(140, 20)
        Me._lblTOTALESCONTRINODesc.TabIndex = 86
        Me._lblTOTALESCONTRINODesc.Text = "TOTALE"
        Me._lblTOTALESCONTRINODesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTOTALESCONTRINO
        '
        Me._lblTOTALESCONTRINO.BackColor = System.Drawing.Color.Blue
        Me._lblTOTALESCONTRINO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTOTALESCONTRINO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALESCONTRINO.ForeColor = System.Drawing.Color.White
        Me._lblTOTALESCONTRINO.Location = New System.Drawing.Point(264, 31)
        Me._lblTOTALESCONTRINO.Name = "_lblTOTALESCONTRINO"
        Me._lblTOTALESCONTRINO.Size = New System.Drawing.Size(160, 40)
        Me._lblTOTALESCONTRINO.TabIndex = 85
        Me._lblTOTALESCONTRINO.Text = "0"
        Me._lblTOTALESCONTRINO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro1
        '
        Me._lblEuro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro1.ForeColor = System.Drawing.Color.Black
        Me._lblEuro1.Location = New System.Drawing.Point(430, 31)
        Me._lblEuro1.Name = "_lblEuro1"
        Me._lblEuro1.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro1.TabIndex = 84
        Me._lblEuro1.Text = "€"
        Me._lblEuro1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCAMBIODesc
        '
        Me._lblCAMBIODesc.BackColor = System.Drawing.Color.Silver
        Me._lblCAMBIODesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCAMBIODesc.ForeColor = System.Drawing.Color.Black
        Me._lblCAMBIODesc.Location = New System.Drawing.Point(699, 9)
        Me._lblCAMBIODesc.Name = "_lblCAMBIODesc"
        Me._lblCAMBIODesc.Size = New System.Drawing.Size(140, 20)
        Me._lblCAMBIODesc.TabIndex = 89
        Me._lblCAMBIODesc.Text = "CAMBIO"
        Me._lblCAMBIODesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCAMBIO
        '
        Me._lblCAMBIO.BackColor = System.Drawing.Color.Blue
        Me._lblCAMBIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCAMBIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCAMBIO.ForeColor = System.Drawing.Color.White
        Me._lblCAMBIO.Location = New System.Drawing.Point(688, 31)
        Me._lblCAMBIO.Name = "_lblCAMBIO"
        Me._lblCAMBIO.Size = New System.Drawing.Size(160, 40)
        Me._lblCAMBIO.TabIndex = 88
        Me._lblCAMBIO.Text = "0"
        Me._lblCAMBIO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro3
        '
        Me._lblEuro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro3.ForeColor = System.Drawing.Color.Black
        Me._lblEuro3.Location = New System.Drawing.Point(854, 31)
        Me._lblEuro3.Name = "_lblEuro3"
        Me._lblEuro3.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro3.TabIndex = 87
        Me._lblEuro3.Text = "€"
        Me._lblEuro3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_panINVENTARIO
        '
        Me._panINVENTARIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panINVENTARIO.Controls.Add(Me.Label6)
        Me._panINVENTARIO.Controls.Add(Me.Label5)
        Me._panINVENTARIO.Controls.Add(Me._chbVediCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me._pcb_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._pcb_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me.Label1)
        Me._panINVENTARIO.Controls.Add(Me.Label3)
        Me._panINVENTARIO.Controls.Add(Me.Label2)
        Me._panINVENTARIO.Controls.Add(Me.Label4)
        Me._panINVENTARIO.Controls.Add(Me._lblTotCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_05)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_04)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_03)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_02)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_01)
        Me._panINVENTARIO.Controls.Add(Me._lblLegenda_00)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lblTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00100)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00050)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00020)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00010)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00005)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00002)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00001)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_50000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_20000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_10000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_02000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_01000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00500)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_50000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_20000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_10000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_02000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_01000)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00500)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00100)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00050)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00020)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00010)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00005)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00002)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_00001)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00200)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00100)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00050)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00020)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00010)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00005)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00002)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00001)
        Me._panINVENTARIO.Controls.Add(Me._pcb_50000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_20000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_10000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_05000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_02000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_01000)
        Me._panINVENTARIO.Controls.Add(Me._pcb_00500)
        Me._panINVENTARIO.Location = New System.Drawing.Point(12, 83)
        Me._panINVENTARIO.Name = "_panINVENTARIO"
        Me._panINVENTARIO.Size = New System.Drawing.Size(692, 341)
        Me._panINVENTARIO.TabIndex = 90
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(662, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 20)
        Me.Label6.TabIndex = 191
        Me.Label6.Text = "€"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(662, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 20)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "€"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_chbVediCassetto
        '
        Me._chbVediCassetto.Appearance = System.Windows.Forms.Appearance.Button
        Me._chbVediCassetto.BackColor = System.Drawing.Color.LightSteelBlue
        Me._chbVediCassetto.ForeColor = System.Drawing.Color.Blue
        Me._chbVediCassetto.Location = New System.Drawing.Point(37, 296)
        Me._chbVediCassetto.Name = "_chbVediCassetto"
        Me._chbVediCassetto.Size = New System.Drawing.Size(91, 40)
        Me._chbVediCassetto.TabIndex = 189
        Me._chbVediCassetto.Text = "VEDI CASSETTO"
        Me._chbVediCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chbVediCassetto.UseVisualStyleBackColor = False
        '
        '_lblCount_05000
        '
        Me._lblCount_05000.BackColor = System.Drawing.Color.White
        Me._lblCount_05000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_05000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_05000.Location = New System.Drawing.Point(250, 67)
        Me._lblCount_05000.Name = "_lblCount_05000"
        Me._lblCount_05000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_05000.TabIndex = 132
        Me._lblCount_05000.Text = "88888"
        Me._lblCount_05000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_CST_COIN
        '
        Me._lblCount_CST_COIN.BackColor = System.Drawing.Color.White
        Me._lblCount_CST_COIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_CST_COIN.ForeColor = System.Drawing.Color.Black
        Me._lblCount_CST_COIN.Location = New System.Drawing.Point(534, 174)
        Me._lblCount_CST_COIN.Name = "_lblCount_CST_COIN"
        Me._lblCount_CST_COIN.Size = New System.Drawing.Size(122, 20)
        Me._lblCount_CST_COIN.TabIndex = 180
        Me._lblCount_CST_COIN.Text = "88888"
        Me._lblCount_CST_COIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00200
        '
        Me._lblCount_00200.BackColor = System.Drawing.Color.White
        Me._lblCount_00200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00200.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00200.Location = New System.Drawing.Point(463, 174)
        Me._lblCount_00200.Name = "_lblCount_00200"
        Me._lblCount_00200.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00200.TabIndex = 143
        Me._lblCount_00200.Text = "88888"
        Me._lblCount_00200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_CST_NOTE
        '
        Me._lblCount_CST_NOTE.BackColor = System.Drawing.Color.White
        Me._lblCount_CST_NOTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_CST_NOTE.ForeColor = System.Drawing.Color.Black
        Me._lblCount_CST_NOTE.Location = New System.Drawing.Point(534, 67)
        Me._lblCount_CST_NOTE.Name = "_lblCount_CST_NOTE"
        Me._lblCount_CST_NOTE.Size = New System.Drawing.Size(122, 20)
        Me._lblCount_CST_NOTE.TabIndex = 177
        Me._lblCount_CST_NOTE.Text = "88888"
        Me._lblCount_CST_NOTE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLevel_CST_COIN
        '
        Me._lblLevel_CST_COIN.BackColor = System.Drawing.Color.Green
        Me._lblLevel_CST_COIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_CST_COIN.Location = New System.Drawing.Point(534, 161)
        Me._lblLevel_CST_COIN.Name = "_lblLevel_CST_COIN"
        Me._lblLevel_CST_COIN.Size = New System.Drawing.Size(122, 10)
        Me._lblLevel_CST_COIN.TabIndex = 188
        Me._lblLevel_CST_COIN.Visible = False
        '
        '_lblLevel_CST_NOTE
        '
        Me._lblLevel_CST_NOTE.BackColor = System.Drawing.Color.Green
        Me._lblLevel_CST_NOTE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_CST_NOTE.Location = New System.Drawing.Point(534, 55)
        Me._lblLevel_CST_NOTE.Name = "_lblLevel_CST_NOTE"
        Me._lblLevel_CST_NOTE.Size = New System.Drawing.Size(122, 10)
        Me._lblLevel_CST_NOTE.TabIndex = 186
        Me._lblLevel_CST_NOTE.Visible = False
        '
        '_pcb_CST_COIN
        '
        Me._pcb_CST_COIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_CST_COIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pcb_CST_COIN.ForeColor = System.Drawing.Color.Black
        Me._pcb_CST_COIN.Location = New System.Drawing.Point(534, 123)
        Me._pcb_CST_COIN.Name = "_pcb_CST_COIN"
        Me._pcb_CST_COIN.Size = New System.Drawing.Size(122, 35)
        Me._pcb_CST_COIN.TabIndex = 182
        Me._pcb_CST_COIN.Text = "CAS. MONETE"
        Me._pcb_CST_COIN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_pcb_CST_NOTE
        '
        Me._pcb_CST_NOTE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_CST_NOTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pcb_CST_NOTE.ForeColor = System.Drawing.Color.Black
        Me._pcb_CST_NOTE.Location = New System.Drawing.Point(534, 17)
        Me._pcb_CST_NOTE.Name = "_pcb_CST_NOTE"
        Me._pcb_CST_NOTE.Size = New System.Drawing.Size(122, 35)
        Me._pcb_CST_NOTE.TabIndex = 179
        Me._pcb_CST_NOTE.Text = "CAS. NOTE"
        Me._pcb_CST_NOTE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(493, 258)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 20)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "€"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(662, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 30)
        Me.Label3.TabIndex = 176
        Me.Label3.Text = "€"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(326, 259)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 20)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "€"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(161, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 174
        Me.Label4.Text = "€"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotCassetto
        '
        Me._lblTotCassetto.BackColor = System.Drawing.Color.White
        Me._lblTotCassetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotCassetto.ForeColor = System.Drawing.Color.Black
        Me._lblTotCassetto.Location = New System.Drawing.Point(350, 258)
        Me._lblTotCassetto.Name = "_lblTotCassetto"
        Me._lblTotCassetto.Size = New System.Drawing.Size(140, 24)
        Me._lblTotCassetto.TabIndex = 171
        Me._lblTotCassetto.Text = "0"
        Me._lblTotCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotCassetto
        '
        Me._lblDescTotCassetto.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotCassetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotCassetto.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotCassetto.Location = New System.Drawing.Point(350, 229)
        Me._lblDescTotCassetto.Name = "_lblDescTotCassetto"
        Me._lblDescTotCassetto.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotCassetto.TabIndex = 172
        Me._lblDescTotCassetto.Text = "CASSETTI"
        Me._lblDescTotCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLegenda_05
        '
        Me._lblLegenda_05.BackColor = System.Drawing.Color.Blue
        Me._lblLegenda_05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLegenda_05.ForeColor = System.Drawing.Color.White
        Me._lblLegenda_05.Location = New System.Drawing.Point(629, 314)
        Me._lblLegenda_05.Name = "_lblLegenda_05"
        Me._lblLegenda_05.Size = New System.Drawing.Size(50, 14)
        Me._lblLegenda_05.TabIndex = 154
        Me._lblLegenda_05.Text = "PIENO"
        Me._lblLegenda_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLegenda_04
        '
        Me._lblLegenda_04.BackColor = System.Drawing.Color.Aqua
        Me._lblLegenda_04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLegenda_04.Location = New System.Drawing.Point(579, 316)
        Me._lblLegenda_04.Name = "_lblLegenda_04"
        Me._lblLegenda_04.Size = New System.Drawing.Size(50, 10)
        Me._lblLegenda_04.TabIndex = 153
        '
        '_lblLegenda_03
        '
        Me._lblLegenda_03.BackColor = System.Drawing.Color.Green
        Me._lblLegenda_03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLegenda_03.Location = New System.Drawing.Point(530, 316)
        Me._lblLegenda_03.Name = "_lblLegenda_03"
        Me._lblLegenda_03.Size = New System.Drawing.Size(50, 10)
        Me._lblLegenda_03.TabIndex = 152
        '
        '_lblLegenda_02
        '
        Me._lblLegenda_02.BackColor = System.Drawing.Color.Yellow
        Me._lblLegenda_02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLegenda_02.Location = New System.Drawing.Point(480, 316)
        Me._lblLegenda_02.Name = "_lblLegenda_02"
        Me._lblLegenda_02.Size = New System.Drawing.Size(50, 10)
        Me._lblLegenda_02.TabIndex = 151
        Me._lblLegenda_02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblLegenda_01
        '
        Me._lblLegenda_01.BackColor = System.Drawing.Color.Red
        Me._lblLegenda_01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLegenda_01.ForeColor = System.Drawing.Color.White
        Me._lblLegenda_01.Location = New System.Drawing.Point(430, 314)
        Me._lblLegenda_01.Name = "_lblLegenda_01"
        Me._lblLegenda_01.Size = New System.Drawing.Size(50, 14)
        Me._lblLegenda_01.TabIndex = 150
        Me._lblLegenda_01.Text = "VUOTO"
        Me._lblLegenda_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLegenda_00
        '
        Me._lblLegenda_00.BackColor = System.Drawing.Color.Silver
        Me._lblLegenda_00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblLegenda_00.Location = New System.Drawing.Point(427, 311)
        Me._lblLegenda_00.Name = "_lblLegenda_00"
        Me._lblLegenda_00.Size = New System.Drawing.Size(255, 20)
        Me._lblLegenda_00.TabIndex = 170
        '
        '_lblDescTotale
        '
        Me._lblDescTotale.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotale.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotale.Location = New System.Drawing.Point(516, 218)
        Me._lblDescTotale.Name = "_lblDescTotale"
        Me._lblDescTotale.Size = New System.Drawing.Size(140, 30)
        Me._lblDescTotale.TabIndex = 149
        Me._lblDescTotale.Text = "TOTALE"
        Me._lblDescTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotMonete
        '
        Me._lblDescTotMonete.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotMonete.Location = New System.Drawing.Point(183, 229)
        Me._lblDescTotMonete.Name = "_lblDescTotMonete"
        Me._lblDescTotMonete.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotMonete.TabIndex = 147
        Me._lblDescTotMonete.Text = "MONETE"
        Me._lblDescTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotBanconote
        '
        Me._lblDescTotBanconote.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotBanconote.Location = New System.Drawing.Point(16, 228)
        Me._lblDescTotBanconote.Name = "_lblDescTotBanconote"
        Me._lblDescTotBanconote.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotBanconote.TabIndex = 146
        Me._lblDescTotBanconote.Text = "BANCONOTE"
        Me._lblDescTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.White
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.ForeColor = System.Drawing.Color.Black
        Me._lblTotale.Location = New System.Drawing.Point(516, 253)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(140, 34)
        Me._lblTotale.TabIndex = 148
        Me._lblTotale.Text = "0"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotMonete
        '
        Me._lblTotMonete.BackColor = System.Drawing.Color.White
        Me._lblTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblTotMonete.Location = New System.Drawing.Point(183, 259)
        Me._lblTotMonete.Name = "_lblTotMonete"
        Me._lblTotMonete.Size = New System.Drawing.Size(140, 24)
        Me._lblTotMonete.TabIndex = 145
        Me._lblTotMonete.Text = "0"
        Me._lblTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotBanconote
        '
        Me._lblTotBanconote.BackColor = System.Drawing.Color.White
        Me._lblTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblTotBanconote.Location = New System.Drawing.Point(16, 258)
        Me._lblTotBanconote.Name = "_lblTotBanconote"
        Me._lblTotBanconote.Size = New System.Drawing.Size(140, 24)
        Me._lblTotBanconote.TabIndex = 144
        Me._lblTotBanconote.Text = "0"
        Me._lblTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00100
        '
        Me._lblCount_00100.BackColor = System.Drawing.Color.White
        Me._lblCount_00100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00100.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00100.Location = New System.Drawing.Point(392, 174)
        Me._lblCount_00100.Name = "_lblCount_00100"
        Me._lblCount_00100.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00100.TabIndex = 142
        Me._lblCount_00100.Text = "88888"
        Me._lblCount_00100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00050
        '
        Me._lblCount_00050.BackColor = System.Drawing.Color.White
        Me._lblCount_00050.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00050.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00050.Location = New System.Drawing.Point(321, 173)
        Me._lblCount_00050.Name = "_lblCount_00050"
        Me._lblCount_00050.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00050.TabIndex = 141
        Me._lblCount_00050.Text = "88888"
        Me._lblCount_00050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00020
        '
        Me._lblCount_00020.BackColor = System.Drawing.Color.White
        Me._lblCount_00020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00020.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00020.Location = New System.Drawing.Point(250, 174)
        Me._lblCount_00020.Name = "_lblCount_00020"
        Me._lblCount_00020.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00020.TabIndex = 140
        Me._lblCount_00020.Text = "88888"
        Me._lblCount_00020.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00010
        '
        Me._lblCount_00010.BackColor = System.Drawing.Color.White
        Me._lblCount_00010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00010.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00010.Location = New System.Drawing.Point(179, 174)
        Me._lblCount_00010.Name = "_lblCount_00010"
        Me._lblCount_00010.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00010.TabIndex = 139
        Me._lblCount_00010.Text = "88888"
        Me._lblCount_00010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00005
        '
        Me._lblCount_00005.BackColor = System.Drawing.Color.White
        Me._lblCount_00005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00005.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00005.Location = New System.Drawing.Point(108, 174)
        Me._lblCount_00005.Name = "_lblCount_00005"
        Me._lblCount_00005.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00005.TabIndex = 138
        Me._lblCount_00005.Text = "88888"
        Me._lblCount_00005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00002
        '
        Me._lblCount_00002.BackColor = System.Drawing.Color.White
        Me._lblCount_00002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00002.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00002.Location = New System.Drawing.Point(37, 173)
        Me._lblCount_00002.Name = "_lblCount_00002"
        Me._lblCount_00002.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00002.TabIndex = 137
        Me._lblCount_00002.Text = "88888"
        Me._lblCount_00002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00001
        '
        Me._lblCount_00001.BackColor = System.Drawing.Color.White
        Me._lblCount_00001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00001.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00001.Location = New System.Drawing.Point(-34, 173)
        Me._lblCount_00001.Name = "_lblCount_00001"
        Me._lblCount_00001.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00001.TabIndex = 136
        Me._lblCount_00001.Text = "0"
        Me._lblCount_00001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00001.Visible = False
        '
        '_lblCount_50000
        '
        Me._lblCount_50000.BackColor = System.Drawing.Color.White
        Me._lblCount_50000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_50000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_50000.Location = New System.Drawing.Point(463, 67)
        Me._lblCount_50000.Name = "_lblCount_50000"
        Me._lblCount_50000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_50000.TabIndex = 135
        Me._lblCount_50000.Text = "88888"
        Me._lblCount_50000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_20000
        '
        Me._lblCount_20000.BackColor = System.Drawing.Color.White
        Me._lblCount_20000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_20000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_20000.Location = New System.Drawing.Point(392, 67)
        Me._lblCount_20000.Name = "_lblCount_20000"
        Me._lblCount_20000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_20000.TabIndex = 134
        Me._lblCount_20000.Text = "88888"
        Me._lblCount_20000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_10000
        '
        Me._lblCount_10000.BackColor = System.Drawing.Color.White
        Me._lblCount_10000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_10000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_10000.Location = New System.Drawing.Point(321, 67)
        Me._lblCount_10000.Name = "_lblCount_10000"
        Me._lblCount_10000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_10000.TabIndex = 133
        Me._lblCount_10000.Text = "88888"
        Me._lblCount_10000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_02000
        '
        Me._lblCount_02000.BackColor = System.Drawing.Color.White
        Me._lblCount_02000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_02000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_02000.Location = New System.Drawing.Point(179, 67)
        Me._lblCount_02000.Name = "_lblCount_02000"
        Me._lblCount_02000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_02000.TabIndex = 131
        Me._lblCount_02000.Text = "88888"
        Me._lblCount_02000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_01000
        '
        Me._lblCount_01000.BackColor = System.Drawing.Color.White
        Me._lblCount_01000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_01000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_01000.Location = New System.Drawing.Point(108, 67)
        Me._lblCount_01000.Name = "_lblCount_01000"
        Me._lblCount_01000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_01000.TabIndex = 130
        Me._lblCount_01000.Text = "88888"
        Me._lblCount_01000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCount_00500
        '
        Me._lblCount_00500.BackColor = System.Drawing.Color.White
        Me._lblCount_00500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00500.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00500.Location = New System.Drawing.Point(37, 67)
        Me._lblCount_00500.Name = "_lblCount_00500"
        Me._lblCount_00500.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00500.TabIndex = 129
        Me._lblCount_00500.Text = "88888"
        Me._lblCount_00500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLevel_50000
        '
        Me._lblLevel_50000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_50000.Location = New System.Drawing.Point(463, 55)
        Me._lblLevel_50000.Name = "_lblLevel_50000"
        Me._lblLevel_50000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_50000.TabIndex = 128
        '
        '_lblLevel_20000
        '
        Me._lblLevel_20000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_20000.Location = New System.Drawing.Point(392, 55)
        Me._lblLevel_20000.Name = "_lblLevel_20000"
        Me._lblLevel_20000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_20000.TabIndex = 127
        '
        '_lblLevel_10000
        '
        Me._lblLevel_10000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_10000.Location = New System.Drawing.Point(321, 55)
        Me._lblLevel_10000.Name = "_lblLevel_10000"
        Me._lblLevel_10000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_10000.TabIndex = 126
        '
        '_lblLevel_05000
        '
        Me._lblLevel_05000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_05000.Location = New System.Drawing.Point(250, 55)
        Me._lblLevel_05000.Name = "_lblLevel_05000"
        Me._lblLevel_05000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_05000.TabIndex = 125
        '
        '_lblLevel_02000
        '
        Me._lblLevel_02000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_02000.Location = New System.Drawing.Point(179, 55)
        Me._lblLevel_02000.Name = "_lblLevel_02000"
        Me._lblLevel_02000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_02000.TabIndex = 124
        '
        '_lblLevel_01000
        '
        Me._lblLevel_01000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_01000.Location = New System.Drawing.Point(108, 55)
        Me._lblLevel_01000.Name = "_lblLevel_01000"
        Me._lblLevel_01000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_01000.TabIndex = 123
        '
        '_lblLevel_00500
        '
        Me._lblLevel_00500.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00500.Location = New System.Drawing.Point(37, 55)
        Me._lblLevel_00500.Name = "_lblLevel_00500"
        Me._lblLevel_00500.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00500.TabIndex = 122
        '
        '_lblLevel_00200
        '
        Me._lblLevel_00200.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00200.Location = New System.Drawing.Point(463, 161)
        Me._lblLevel_00200.Name = "_lblLevel_00200"
        Me._lblLevel_00200.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00200.TabIndex = 121
        '
        '_lblLevel_00100
        '
        Me._lblLevel_00100.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00100.Location = New System.Drawing.Point(392, 161)
        Me._lblLevel_00100.Name = "_lblLevel_00100"
        Me._lblLevel_00100.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00100.TabIndex = 120
        '
        '_lblLevel_00050
        '
        Me._lblLevel_00050.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00050.Location = New System.Drawing.Point(321, 161)
        Me._lblLevel_00050.Name = "_lblLevel_00050"
        Me._lblLevel_00050.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00050.TabIndex = 119
        '
        '_lblLevel_00020
        '
        Me._lblLevel_00020.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00020.Location = New System.Drawing.Point(250, 161)
        Me._lblLevel_00020.Name = "_lblLevel_00020"
        Me._lblLevel_00020.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00020.TabIndex = 118
        '
        '_lblLevel_00010
        '
        Me._lblLevel_00010.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00010.Location = New System.Drawing.Point(179, 161)
        Me._lblLevel_00010.Name = "_lblLevel_00010"
        Me._lblLevel_00010.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00010.TabIndex = 117
        '
        '_lblLevel_00005
        '
        Me._lblLevel_00005.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00005.Location = New System.Drawing.Point(108, 161)
        Me._lblLevel_00005.Name = "_lblLevel_00005"
        Me._lblLevel_00005.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00005.TabIndex = 116
        '
        '_lblLevel_00002
        '
        Me._lblLevel_00002.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00002.Location = New System.Drawing.Point(37, 161)
        Me._lblLevel_00002.Name = "_lblLevel_00002"
        Me._lblLevel_00002.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00002.TabIndex = 115
        '
        '_lblLevel_00001
        '
        Me._lblLevel_00001.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00001.Location = New System.Drawing.Point(-34, 161)
        Me._lblLevel_00001.Name = "_lblLevel_00001"
        Me._lblLevel_00001.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00001.TabIndex = 114
        Me._lblLevel_00001.Visible = False
        '
        '_pcb_00200
        '
        Me._pcb_00200.BackgroundImage = CType(resources.GetObject("_pcb_00200.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00200.Location = New System.Drawing.Point(463, 123)
        Me._pcb_00200.Name = "_pcb_00200"
        Me._pcb_00200.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00200.TabIndex = 113
        Me._pcb_00200.TabStop = False
        '
        '_pcb_00100
        '
        Me._pcb_00100.BackgroundImage = CType(resources.GetObject("_pcb_00100.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00100.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00100.Location = New System.Drawing.Point(392, 123)
        Me._pcb_00100.Name = "_pcb_00100"
        Me._pcb_00100.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00100.TabIndex = 112
        Me._pcb_00100.TabStop = False
        '
        '_pcb_00050
        '
        Me._pcb_00050.BackgroundImage = CType(resources.GetObject("_pcb_00050.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00050.Location = New System.Drawing.Point(321, 123)
        Me._pcb_00050.Name = "_pcb_00050"
        Me._pcb_00050.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00050.TabIndex = 111
        Me._pcb_00050.TabStop = False
        '
        '_pcb_00020
        '
        Me._pcb_00020.BackgroundImage = CType(resources.GetObject("_pcb_00020.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00020.Location = New System.Drawing.Point(250, 123)
        Me._pcb_00020.Name = "_pcb_00020"
        Me._pcb_00020.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00020.TabIndex = 110
        Me._pcb_00020.TabStop = False
        '
        '_pcb_00010
        '
        Me._pcb_00010.BackgroundImage = CType(resources.GetObject("_pcb_00010.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00010.Location = New System.Drawing.Point(179, 123)
        Me._pcb_00010.Name = "_pcb_00010"
        Me._pcb_00010.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00010.TabIndex = 109
        Me._pcb_00010.TabStop = False
        '
        '_pcb_00005
        '
        Me._pcb_00005.BackgroundImage = CType(resources.GetObject("_pcb_00005.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00005.Location = New System.Drawing.Point(108, 123)
        Me._pcb_00005.Name = "_pcb_00005"
        Me._pcb_00005.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00005.TabIndex = 108
        Me._pcb_00005.TabStop = False
        '
        '_pcb_00002
        '
        Me._pcb_00002.BackgroundImage = CType(resources.GetObject("_pcb_00002.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00002.Location = New System.Drawing.Point(37, 123)
        Me._pcb_00002.Name = "_pcb_00002"
        Me._pcb_00002.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00002.TabIndex = 107
        Me._pcb_00002.TabStop = False
        '
        '_pcb_00001
        '
        Me._pcb_00001.BackgroundImage = CType(resources.GetObject("_pcb_00001.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00001.Location = New System.Drawing.Point(-34, 123)
        Me._pcb_00001.Name = "_pcb_00001"
        Me._pcb_00001.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00001.TabIndex = 106
        Me._pcb_00001.TabStop = False
        Me._pcb_00001.Visible = False
        '
        '_pcb_50000
        '
        Me._pcb_50000.BackgroundImage = CType(resources.GetObject("_pcb_50000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_50000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_50000.Location = New System.Drawing.Point(463, 17)
        Me._pcb_50000.Name = "_pcb_50000"
        Me._pcb_50000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_50000.TabIndex = 105
        Me._pcb_50000.TabStop = False
        '
        '_pcb_20000
        '
        Me._pcb_20000.BackgroundImage = CType(resources.GetObject("_pcb_20000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_20000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_20000.Location = New System.Drawing.Point(392, 17)
        Me._pcb_20000.Name = "_pcb_20000"
        Me._pcb_20000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_20000.TabIndex = 104
        Me._pcb_20000.TabStop = False
        '
        '_pcb_10000
        '
        Me._pcb_10000.BackgroundImage = CType(resources.GetObject("_pcb_10000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_10000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_10000.Enabled = False
        Me._pcb_10000.Location = New System.Drawing.Point(321, 17)
        Me._pcb_10000.Name = "_pcb_10000"
        Me._pcb_10000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_10000.TabIndex = 103
        Me._pcb_10000.TabStop = False
        '
        '_pcb_05000
        '
        Me._pcb_05000.BackgroundImage = CType(resources.GetObject("_pcb_05000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_05000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_05000.Location = New System.Drawing.Point(250, 17)
        Me._pcb_05000.Name = "_pcb_05000"
        Me._pcb_05000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_05000.TabIndex = 102
        Me._pcb_05000.TabStop = False
        '
        '_pcb_02000
        '
        Me._pcb_02000.BackgroundImage = CType(resources.GetObject("_pcb_02000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_02000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_02000.Location = New System.Drawing.Point(179, 17)
        Me._pcb_02000.Name = "_pcb_02000"
        Me._pcb_02000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_02000.TabIndex = 101
        Me._pcb_02000.TabStop = False
        '
        '_pcb_01000
        '
        Me._pcb_01000.BackgroundImage = CType(resources.GetObject("_pcb_01000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_01000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_01000.Location = New System.Drawing.Point(108, 17)
        Me._pcb_01000.Name = "_pcb_01000"
        Me._pcb_01000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_01000.TabIndex = 100
        Me._pcb_01000.TabStop = False
        '
        '_pcb_00500
        '
        Me._pcb_00500.BackgroundImage = CType(resources.GetObject("_pcb_00500.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00500.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00500.Location = New System.Drawing.Point(37, 17)
        Me._pcb_00500.Name = "_pcb_00500"
        Me._pcb_00500.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00500.TabIndex = 98
        Me._pcb_00500.TabStop = False
        '
        '_btnPrelievo
        '
        Me._btnPrelievo.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrelievo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrelievo.ForeColor = System.Drawing.Color.Blue
        Me._btnPrelievo.Location = New System.Drawing.Point(7, 104)
        Me._btnPrelievo.Name = "_btnPrelievo"
        Me._btnPrelievo.Size = New System.Drawing.Size(170, 40)
        Me._btnPrelievo.TabIndex = 190
        Me._btnPrelievo.Text = "PRELIEVO"
        Me._btnPrelievo.UseVisualStyleBackColor = False
        '
        '_btnIncasso
        '
        Me._btnIncasso.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnIncasso.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnIncasso.ForeColor = System.Drawing.Color.Blue
        Me._btnIncasso.Location = New System.Drawing.Point(7, 58)
        Me._btnIncasso.Name = "_btnIncasso"
        Me._btnIncasso.Size = New System.Drawing.Size(170, 40)
        Me._btnIncasso.TabIndex = 191
        Me._btnIncasso.Text = "INCASSO"
        Me._btnIncasso.UseVisualStyleBackColor = False
        '
        '_btnTrasfToCass
        '
        Me._btnTrasfToCass.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTrasfToCass.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTrasfToCass.ForeColor = System.Drawing.Color.Blue
        Me._btnTrasfToCass.Location = New System.Drawing.Point(7, 12)
        Me._btnTrasfToCass.Name = "_btnTrasfToCass"
        Me._btnTrasfToCass.Size = New System.Drawing.Size(170, 40)
        Me._btnTrasfToCass.TabIndex = 206
        Me._btnTrasfToCass.Text = "TRASFERIMENTO AL CASSETTO"
        Me._btnTrasfToCass.UseVisualStyleBackColor = False
        Me._btnTrasfToCass.Visible = False
        '
        '_btnTermina
        '
        Me._btnTermina.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTermina.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTermina.ForeColor = System.Drawing.Color.Blue
        Me._btnTermina.Location = New System.Drawing.Point(7, 291)
        Me._btnTermina.Name = "_btnTermina"
        Me._btnTermina.Size = New System.Drawing.Size(170, 40)
        Me._btnTermina.TabIndex = 211
        Me._btnTermina.Text = "TERMINA"
        Me._btnTermina.UseVisualStyleBackColor = False
        '
        '_panArchiviazione
        '
        Me._panArchiviazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panArchiviazione.Controls.Add(Me._btnTrasfToCass)
        Me._panArchiviazione.Controls.Add(Me._btnTermina)
        Me._panArchiviazione.Controls.Add(Me._btnPrelievo)
        Me._panArchiviazione.Controls.Add(Me._btnIncasso)
        Me._panArchiviazione.Location = New System.Drawing.Point(710, 83)
        Me._panArchiviazione.Name = "_panArchiviazione"
        Me._panArchiviazione.Size = New System.Drawing.Size(187, 341)
        Me._panArchiviazione.TabIndex = 214
        Me._panArchiviazione.Visible = False
        '
        '_rtbOutput
        '
        Me._rtbOutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rtbOutput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._rtbOutput.Location = New System.Drawing.Point(12, 430)
        Me._rtbOutput.Name = "_rtbOutput"
        Me._rtbOutput.ReadOnly = True
        Me._rtbOutput.Size = New System.Drawing.Size(692, 168)
        Me._rtbOutput.TabIndex = 217
        Me._rtbOutput.Text = ""
        Me._rtbOutput.Visible = False
        '
        'B065_DispositivoCashDro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(904, 610)
        Me.Controls.Add(Me._rtbOutput)
        Me.Controls.Add(Me._panArchiviazione)
        Me.Controls.Add(Me._panINVENTARIO)
        Me.Controls.Add(Me._lblCAMBIODesc)
        Me.Controls.Add(Me._lblCAMBIO)
        Me.Controls.Add(Me._lblEuro3)
        Me.Controls.Add(Me._lblTOTALESCONTRINODesc)
        Me.Controls.Add(Me._lblTOTALESCONTRINO)
        Me.Controls.Add(Me._lblEuro1)
        Me.Controls.Add(Me._lblDepositoDESC)
        Me.Controls.Add(Me._lblDEPOSITO)
        Me.Controls.Add(Me._lblEuro2)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._pcbLogo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panINVENTARIO.ResumeLayout(False)
        CType(Me._pcb_00200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_50000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_20000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_10000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_05000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_02000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_01000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00500, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panArchiviazione.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
