Partial Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B060_DispositivoGloryCashEVO))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._pcbLogo = New System.Windows.Forms.PictureBox()
        Me._lblEuro2 = New System.Windows.Forms.Label()
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._lblGUIDA = New System.Windows.Forms.Label()
        Me._lblCOIN_STATE = New System.Windows.Forms.Label()
        Me._lblNOTE_STATE = New System.Windows.Forms.Label()
        Me._lsbTEST = New System.Windows.Forms.ListBox()
        Me._lblDepositoDESC = New System.Windows.Forms.Label()
        Me._lblDEPOSITO = New System.Windows.Forms.Label()
        Me._lblTOTALESCONTRINODesc = New System.Windows.Forms.Label()
        Me._lblTOTALESCONTRINO = New System.Windows.Forms.Label()
        Me._lblEuro1 = New System.Windows.Forms.Label()
        Me._lblCAMBIODesc = New System.Windows.Forms.Label()
        Me._lblCAMBIO = New System.Windows.Forms.Label()
        Me._lblEuro3 = New System.Windows.Forms.Label()
        Me._panINVENTARIO = New System.Windows.Forms.Panel()
        Me._lblCasse_00200 = New System.Windows.Forms.Label()
        Me._lblCasse_00100 = New System.Windows.Forms.Label()
        Me._lblCasse_00050 = New System.Windows.Forms.Label()
        Me._lblCasse_00020 = New System.Windows.Forms.Label()
        Me._lblCasse_00010 = New System.Windows.Forms.Label()
        Me._lblCasse_00005 = New System.Windows.Forms.Label()
        Me._lblCasse_00002 = New System.Windows.Forms.Label()
        Me._lblCasse_00001 = New System.Windows.Forms.Label()
        Me._lblCasse_50000 = New System.Windows.Forms.Label()
        Me._lblCasse_20000 = New System.Windows.Forms.Label()
        Me._lblCasse_10000 = New System.Windows.Forms.Label()
        Me._lblCasse_05000 = New System.Windows.Forms.Label()
        Me._lblCasse_02000 = New System.Windows.Forms.Label()
        Me._lblCasse_01000 = New System.Windows.Forms.Label()
        Me._lblCasse_00500 = New System.Windows.Forms.Label()
        Me._btnVediCassetto = New System.Windows.Forms.Button()
        Me._lblCount_05000 = New System.Windows.Forms.Label()
        Me._lblCount_CST_COIN = New System.Windows.Forms.Label()
        Me._lblCount_00200 = New System.Windows.Forms.Label()
        Me._lblCount_CST_MIX = New System.Windows.Forms.Label()
        Me._lblCount_CST_NOTE = New System.Windows.Forms.Label()
        Me._lblLevel_CST_COIN = New System.Windows.Forms.Label()
        Me._btnPrintInventario = New System.Windows.Forms.Button()
        Me._lblLevel_CST_MIX = New System.Windows.Forms.Label()
        Me._lblLevel_CST_NOTE = New System.Windows.Forms.Label()
        Me._pcb_CST_MIX = New System.Windows.Forms.Label()
        Me._lblWarning_CST_MIX = New System.Windows.Forms.PictureBox()
        Me._pcb_CST_COIN = New System.Windows.Forms.Label()
        Me._lblWarning_CST_COIN = New System.Windows.Forms.PictureBox()
        Me._pcb_CST_NOTE = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblWarning_CST_NOTE = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._lblTotCassetto = New System.Windows.Forms.Label()
        Me._lblDescTotCassetto = New System.Windows.Forms.Label()
        Me._lblLegenda_05 = New System.Windows.Forms.Label()
        Me._lblLegenda_04 = New System.Windows.Forms.Label()
        Me._lblLegenda_03 = New System.Windows.Forms.Label()
        Me._lblLegenda_02 = New System.Windows.Forms.Label()
        Me._lblLegenda_01 = New System.Windows.Forms.Label()
        Me._lblLegenda_00 = New System.Windows.Forms.Label()
        Me._lblWarning_00200 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00100 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00050 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00020 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00010 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00005 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00002 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00001 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_50000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_20000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_10000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_05000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_02000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_01000 = New System.Windows.Forms.PictureBox()
        Me._lblWarning_00500 = New System.Windows.Forms.PictureBox()
        Me._lblDescTotale = New System.Windows.Forms.Label()
        Me._lblDescTotMonete = New System.Windows.Forms.Label()
        Me._lblDescTotBanconote = New System.Windows.Forms.Label()
        Me._lblTotale = New System.Windows.Forms.Label()
        Me._lblTotMonete = New System.Windows.Forms.Label()
        Me._lblTotBanconote = New System.Windows.Forms.Label()
        Me._lblCount_00100 = New System.Windows.Forms.Label()
        Me._lblCount_00050 = New System.Windows.Forms.Label()
        Me._lblCount_00020 = New System.Windows.Forms.Label()
        Me._lblCount_00010 = New System.Windows.Forms.Label()
        Me._lblCount_00005 = New System.Windows.Forms.Label()
        Me._lblCount_00002 = New System.Windows.Forms.Label()
        Me._lblCount_00001 = New System.Windows.Forms.Label()
        Me._lblCount_50000 = New System.Windows.Forms.Label()
        Me._lblCount_20000 = New System.Windows.Forms.Label()
        Me._lblCount_10000 = New System.Windows.Forms.Label()
        Me._lblCount_02000 = New System.Windows.Forms.Label()
        Me._lblCount_01000 = New System.Windows.Forms.Label()
        Me._lblCount_00500 = New System.Windows.Forms.Label()
        Me._lblLevel_50000 = New System.Windows.Forms.Label()
        Me._lblLevel_20000 = New System.Windows.Forms.Label()
        Me._lblLevel_10000 = New System.Windows.Forms.Label()
        Me._lblLevel_05000 = New System.Windows.Forms.Label()
        Me._lblLevel_02000 = New System.Windows.Forms.Label()
        Me._lblLevel_01000 = New System.Windows.Forms.Label()
        Me._lblLevel_00500 = New System.Windows.Forms.Label()
        Me._lblLevel_00200 = New System.Windows.Forms.Label()
        Me._lblLevel_00100 = New System.Windows.Forms.Label()
        Me._lblLevel_00050 = New System.Windows.Forms.Label()
        Me._lblLevel_00020 = New System.Windows.Forms.Label()
        Me._lblLevel_00010 = New System.Windows.Forms.Label()
        Me._lblLevel_00005 = New System.Windows.Forms.Label()
        Me._lblLevel_00002 = New System.Windows.Forms.Label()
        Me._lblLevel_00001 = New System.Windows.Forms.Label()
        Me._pcb_00200 = New System.Windows.Forms.PictureBox()
        Me._pcb_00100 = New System.Windows.Forms.PictureBox()
        Me._pcb_00050 = New System.Windows.Forms.PictureBox()
        Me._pcb_00020 = New System.Windows.Forms.PictureBox()
        Me._pcb_00010 = New System.Windows.Forms.PictureBox()
        Me._pcb_00005 = New System.Windows.Forms.PictureBox()
        Me._pcb_00002 = New System.Windows.Forms.PictureBox()
        Me._pcb_00001 = New System.Windows.Forms.PictureBox()
        Me._pcb_50000 = New System.Windows.Forms.PictureBox()
        Me._pcb_20000 = New System.Windows.Forms.PictureBox()
        Me._pcb_10000 = New System.Windows.Forms.PictureBox()
        Me._pcb_05000 = New System.Windows.Forms.PictureBox()
        Me._pcb_02000 = New System.Windows.Forms.PictureBox()
        Me._pcb_01000 = New System.Windows.Forms.PictureBox()
        Me._pcb_00500 = New System.Windows.Forms.PictureBox()
        Me._rtbTEST = New System.Windows.Forms.RichTextBox()
        Me._btnDEBUG = New System.Windows.Forms.Button()
        Me._lblHEARTBEAT = New System.Windows.Forms.Label()
        Me._btnPrelievo = New System.Windows.Forms.Button()
        Me._btnDeposito = New System.Windows.Forms.Button()
        Me._btnCambio = New System.Windows.Forms.Button()
        Me._btnReset = New System.Windows.Forms.Button()
        Me._btnArresta = New System.Windows.Forms.Button()
        Me._btnRiavvia = New System.Windows.Forms.Button()
        Me._btnRCWSblocca = New System.Windows.Forms.Button()
        Me._btnRCWBlocca = New System.Windows.Forms.Button()
        Me._btnRBWSblocca = New System.Windows.Forms.Button()
        Me._btnRBWBlocca = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._lblCSTIF = New System.Windows.Forms.Label()
        Me._btnCaricaDaEntrataINIZIO = New System.Windows.Forms.Button()
        Me._btnCaricaDaCassettoINIZIO = New System.Windows.Forms.Button()
        Me._btnCaricaDaCassettoFINE = New System.Windows.Forms.Button()
        Me._btnCaricaDaEntrataFINE = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._btnArchiviazioneCompleta = New System.Windows.Forms.Button()
        Me._btnArchiviazioneVerifica = New System.Windows.Forms.Button()
        Me._btnArchiviazioneSurplus = New System.Windows.Forms.Button()
        Me._rdbSuCassetto = New System.Windows.Forms.RadioButton()
        Me._rdbInUscita = New System.Windows.Forms.RadioButton()
        Me._panArchiviazione = New System.Windows.Forms.Panel()
        Me._panCarico = New System.Windows.Forms.Panel()
        Me._panManutenzione = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._btnMASSA = New System.Windows.Forms.Button()
        Me._btnPrelievoDettagliato = New System.Windows.Forms.Button()
        Me._lblVers = New System.Windows.Forms.Label()
        Me._tmrCTRLlistaEventi = New System.Windows.Forms.Timer(Me.components)
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panINVENTARIO.SuspendLayout()
        CType(Me._lblWarning_CST_MIX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_CST_COIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_CST_NOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_50000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_20000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_10000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_05000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_02000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_01000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._lblWarning_00500, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me._panCarico.SuspendLayout()
        Me._panManutenzione.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(773, 557)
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
        Me._pcbLogo.Size = New System.Drawing.Size(104, 65)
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
        Me._tmrCONTROLLER.Interval = 200
        '
        '_lblGUIDA
        '
        Me._lblGUIDA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblGUIDA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGUIDA.ForeColor = System.Drawing.Color.Black
        Me._lblGUIDA.Location = New System.Drawing.Point(12, 521)
        Me._lblGUIDA.Name = "_lblGUIDA"
        Me._lblGUIDA.Size = New System.Drawing.Size(425, 35)
        Me._lblGUIDA.TabIndex = 3
        Me._lblGUIDA.Text = "TESTO GUIDA"
        Me._lblGUIDA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCOIN_STATE
        '
        Me._lblCOIN_STATE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblCOIN_STATE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCOIN_STATE.ForeColor = System.Drawing.Color.Black
        Me._lblCOIN_STATE.Location = New System.Drawing.Point(227, 560)
        Me._lblCOIN_STATE.Name = "_lblCOIN_STATE"
        Me._lblCOIN_STATE.Size = New System.Drawing.Size(210, 35)
        Me._lblCOIN_STATE.TabIndex = 14
        Me._lblCOIN_STATE.Text = "STATO DISPOSITIVO MONETE"
        Me._lblCOIN_STATE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNOTE_STATE
        '
        Me._lblNOTE_STATE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblNOTE_STATE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNOTE_STATE.ForeColor = System.Drawing.Color.Black
        Me._lblNOTE_STATE.Location = New System.Drawing.Point(11, 560)
        Me._lblNOTE_STATE.Name = "_lblNOTE_STATE"
        Me._lblNOTE_STATE.Size = New System.Drawing.Size(210, 35)
        Me._lblNOTE_STATE.TabIndex = 13
        Me._lblNOTE_STATE.Text = "STATO DISPOSITIVO BANCONOTE"
        Me._lblNOTE_STATE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lsbTEST
        '
        Me._lsbTEST.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lsbTEST.FormattingEnabled = True
        Me._lsbTEST.Location = New System.Drawing.Point(443, 519)
        Me._lsbTEST.Name = "_lsbTEST"
        Me._lsbTEST.Size = New System.Drawing.Size(324, 69)
        Me._lsbTEST.TabIndex = 6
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
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00100)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00050)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00020)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00010)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00005)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00002)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00001)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_50000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_20000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_10000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_02000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_01000)
        Me._panINVENTARIO.Controls.Add(Me._lblCasse_00500)
        Me._panINVENTARIO.Controls.Add(Me._btnVediCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_CST_MIX)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._btnPrintInventario)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_CST_MIX)
        Me._panINVENTARIO.Controls.Add(Me._lblLevel_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me._pcb_CST_MIX)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_CST_MIX)
        Me._panINVENTARIO.Controls.Add(Me._pcb_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_CST_COIN)
        Me._panINVENTARIO.Controls.Add(Me._pcb_CST_NOTE)
        Me._panINVENTARIO.Controls.Add(Me.Label1)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_CST_NOTE)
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
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00100)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00050)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00020)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00010)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00005)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00002)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00001)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_50000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_20000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_10000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_02000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_01000)
        Me._panINVENTARIO.Controls.Add(Me._lblWarning_00500)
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
        '_lblCasse_00200
        '
        Me._lblCasse_00200.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00200.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00200.Location = New System.Drawing.Point(517, 140)
        Me._lblCasse_00200.Name = "_lblCasse_00200"
        Me._lblCasse_00200.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00200.TabIndex = 205
        Me._lblCasse_00200.Text = "88888"
        Me._lblCasse_00200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00200.Visible = False
        '
        '_lblCasse_00100
        '
        Me._lblCasse_00100.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00100.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00100.Location = New System.Drawing.Point(446, 140)
        Me._lblCasse_00100.Name = "_lblCasse_00100"
        Me._lblCasse_00100.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00100.TabIndex = 204
        Me._lblCasse_00100.Text = "88888"
        Me._lblCasse_00100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00100.Visible = False
        '
        '_lblCasse_00050
        '
        Me._lblCasse_00050.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00050.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00050.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00050.Location = New System.Drawing.Point(375, 140)
        Me._lblCasse_00050.Name = "_lblCasse_00050"
        Me._lblCasse_00050.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00050.TabIndex = 203
        Me._lblCasse_00050.Text = "88888"
        Me._lblCasse_00050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00050.Visible = False
        '
        '_lblCasse_00020
        '
        Me._lblCasse_00020.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00020.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00020.Location = New System.Drawing.Point(304, 140)
        Me._lblCasse_00020.Name = "_lblCasse_00020"
        Me._lblCasse_00020.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00020.TabIndex = 202
        Me._lblCasse_00020.Text = "88888"
        Me._lblCasse_00020.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00020.Visible = False
        '
        '_lblCasse_00010
        '
        Me._lblCasse_00010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00010.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00010.Location = New System.Drawing.Point(233, 140)
        Me._lblCasse_00010.Name = "_lblCasse_00010"
        Me._lblCasse_00010.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00010.TabIndex = 201
        Me._lblCasse_00010.Text = "88888"
        Me._lblCasse_00010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00010.Visible = False
        '
        '_lblCasse_00005
        '
        Me._lblCasse_00005.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00005.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00005.Location = New System.Drawing.Point(162, 140)
        Me._lblCasse_00005.Name = "_lblCasse_00005"
        Me._lblCasse_00005.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00005.TabIndex = 200
        Me._lblCasse_00005.Text = "88888"
        Me._lblCasse_00005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00005.Visible = False
        '
        '_lblCasse_00002
        '
        Me._lblCasse_00002.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00002.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00002.Location = New System.Drawing.Point(91, 140)
        Me._lblCasse_00002.Name = "_lblCasse_00002"
        Me._lblCasse_00002.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00002.TabIndex = 199
        Me._lblCasse_00002.Text = "88888"
        Me._lblCasse_00002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00002.Visible = False
        '
        '_lblCasse_00001
        '
        Me._lblCasse_00001.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00001.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00001.Location = New System.Drawing.Point(19, 140)
        Me._lblCasse_00001.Name = "_lblCasse_00001"
        Me._lblCasse_00001.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00001.TabIndex = 198
        Me._lblCasse_00001.Text = "88888"
        Me._lblCasse_00001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00001.Visible = False
        '
        '_lblCasse_50000
        '
        Me._lblCasse_50000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_50000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_50000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_50000.Location = New System.Drawing.Point(446, 33)
        Me._lblCasse_50000.Name = "_lblCasse_50000"
        Me._lblCasse_50000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_50000.TabIndex = 197
        Me._lblCasse_50000.Text = "88888"
        Me._lblCasse_50000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_50000.Visible = False
        '
        '_lblCasse_20000
        '
        Me._lblCasse_20000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_20000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_20000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_20000.Location = New System.Drawing.Point(375, 33)
        Me._lblCasse_20000.Name = "_lblCasse_20000"
        Me._lblCasse_20000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_20000.TabIndex = 196
        Me._lblCasse_20000.Text = "88888"
        Me._lblCasse_20000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_20000.Visible = False
        '
        '_lblCasse_10000
        '
        Me._lblCasse_10000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_10000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_10000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_10000.Location = New System.Drawing.Point(304, 33)
        Me._lblCasse_10000.Name = "_lblCasse_10000"
        Me._lblCasse_10000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_10000.TabIndex = 195
        Me._lblCasse_10000.Text = "88888"
        Me._lblCasse_10000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_10000.Visible = False
        '
        '_lblCasse_05000
        '
        Me._lblCasse_05000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_05000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_05000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_05000.Location = New System.Drawing.Point(233, 33)
        Me._lblCasse_05000.Name = "_lblCasse_05000"
        Me._lblCasse_05000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_05000.TabIndex = 194
        Me._lblCasse_05000.Text = "88888"
        Me._lblCasse_05000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_05000.Visible = False
        '
        '_lblCasse_02000
        '
        Me._lblCasse_02000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_02000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_02000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_02000.Location = New System.Drawing.Point(162, 33)
        Me._lblCasse_02000.Name = "_lblCasse_02000"
        Me._lblCasse_02000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_02000.TabIndex = 193
        Me._lblCasse_02000.Text = "88888"
        Me._lblCasse_02000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_02000.Visible = False
        '
        '_lblCasse_01000
        '
        Me._lblCasse_01000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_01000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_01000.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_01000.Location = New System.Drawing.Point(91, 33)
        Me._lblCasse_01000.Name = "_lblCasse_01000"
        Me._lblCasse_01000.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_01000.TabIndex = 192
        Me._lblCasse_01000.Text = "88888"
        Me._lblCasse_01000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_01000.Visible = False
        '
        '_lblCasse_00500
        '
        Me._lblCasse_00500.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCasse_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCasse_00500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCasse_00500.ForeColor = System.Drawing.Color.Black
        Me._lblCasse_00500.Location = New System.Drawing.Point(20, 33)
        Me._lblCasse_00500.Name = "_lblCasse_00500"
        Me._lblCasse_00500.Size = New System.Drawing.Size(65, 20)
        Me._lblCasse_00500.TabIndex = 191
        Me._lblCasse_00500.Text = "88888"
        Me._lblCasse_00500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCasse_00500.Visible = False
        '
        '_btnVediCassetto
        '
        Me._btnVediCassetto.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnVediCassetto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnVediCassetto.ForeColor = System.Drawing.Color.Blue
        Me._btnVediCassetto.Location = New System.Drawing.Point(210, 305)
        Me._btnVediCassetto.Name = "_btnVediCassetto"
        Me._btnVediCassetto.Size = New System.Drawing.Size(190, 25)
        Me._btnVediCassetto.TabIndex = 190
        Me._btnVediCassetto.Text = "VEDI CASSETTO"
        Me._btnVediCassetto.UseVisualStyleBackColor = False
        '
        '_lblCount_05000
        '
        Me._lblCount_05000.BackColor = System.Drawing.Color.White
        Me._lblCount_05000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_05000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_05000.Location = New System.Drawing.Point(233, 66)
        Me._lblCount_05000.Name = "_lblCount_05000"
        Me._lblCount_05000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_05000.TabIndex = 132
        Me._lblCount_05000.Text = "88888"
        Me._lblCount_05000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_05000.Visible = False
        '
        '_lblCount_CST_COIN
        '
        Me._lblCount_CST_COIN.BackColor = System.Drawing.Color.White
        Me._lblCount_CST_COIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_CST_COIN.ForeColor = System.Drawing.Color.Black
        Me._lblCount_CST_COIN.Location = New System.Drawing.Point(588, 174)
        Me._lblCount_CST_COIN.Name = "_lblCount_CST_COIN"
        Me._lblCount_CST_COIN.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_CST_COIN.TabIndex = 180
        Me._lblCount_CST_COIN.Text = "88888"
        Me._lblCount_CST_COIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_CST_COIN.Visible = False
        '
        '_lblCount_00200
        '
        Me._lblCount_00200.BackColor = System.Drawing.Color.White
        Me._lblCount_00200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00200.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00200.Location = New System.Drawing.Point(517, 174)
        Me._lblCount_00200.Name = "_lblCount_00200"
        Me._lblCount_00200.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00200.TabIndex = 143
        Me._lblCount_00200.Text = "88888"
        Me._lblCount_00200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00200.Visible = False
        '
        '_lblCount_CST_MIX
        '
        Me._lblCount_CST_MIX.BackColor = System.Drawing.Color.White
        Me._lblCount_CST_MIX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_CST_MIX.ForeColor = System.Drawing.Color.Black
        Me._lblCount_CST_MIX.Location = New System.Drawing.Point(588, 66)
        Me._lblCount_CST_MIX.Name = "_lblCount_CST_MIX"
        Me._lblCount_CST_MIX.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_CST_MIX.TabIndex = 183
        Me._lblCount_CST_MIX.Text = "88888"
        Me._lblCount_CST_MIX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_CST_MIX.Visible = False
        '
        '_lblCount_CST_NOTE
        '
        Me._lblCount_CST_NOTE.BackColor = System.Drawing.Color.White
        Me._lblCount_CST_NOTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_CST_NOTE.ForeColor = System.Drawing.Color.Black
        Me._lblCount_CST_NOTE.Location = New System.Drawing.Point(517, 66)
        Me._lblCount_CST_NOTE.Name = "_lblCount_CST_NOTE"
        Me._lblCount_CST_NOTE.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_CST_NOTE.TabIndex = 177
        Me._lblCount_CST_NOTE.Text = "88888"
        Me._lblCount_CST_NOTE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_CST_NOTE.Visible = False
        '
        '_lblLevel_CST_COIN
        '
        Me._lblLevel_CST_COIN.BackColor = System.Drawing.Color.Green
        Me._lblLevel_CST_COIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_CST_COIN.Location = New System.Drawing.Point(588, 161)
        Me._lblLevel_CST_COIN.Name = "_lblLevel_CST_COIN"
        Me._lblLevel_CST_COIN.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_CST_COIN.TabIndex = 188
        Me._lblLevel_CST_COIN.Visible = False
        '
        '_btnPrintInventario
        '
        Me._btnPrintInventario.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrintInventario.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrintInventario.ForeColor = System.Drawing.Color.Blue
        Me._btnPrintInventario.Location = New System.Drawing.Point(14, 305)
        Me._btnPrintInventario.Name = "_btnPrintInventario"
        Me._btnPrintInventario.Size = New System.Drawing.Size(190, 25)
        Me._btnPrintInventario.TabIndex = 189
        Me._btnPrintInventario.Text = "STAMPA INVENTARIO"
        Me._btnPrintInventario.UseVisualStyleBackColor = False
        '
        '_lblLevel_CST_MIX
        '
        Me._lblLevel_CST_MIX.BackColor = System.Drawing.Color.Green
        Me._lblLevel_CST_MIX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_CST_MIX.Location = New System.Drawing.Point(588, 54)
        Me._lblLevel_CST_MIX.Name = "_lblLevel_CST_MIX"
        Me._lblLevel_CST_MIX.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_CST_MIX.TabIndex = 187
        Me._lblLevel_CST_MIX.Visible = False
        '
        '_lblLevel_CST_NOTE
        '
        Me._lblLevel_CST_NOTE.BackColor = System.Drawing.Color.Green
        Me._lblLevel_CST_NOTE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_CST_NOTE.Location = New System.Drawing.Point(517, 54)
        Me._lblLevel_CST_NOTE.Name = "_lblLevel_CST_NOTE"
        Me._lblLevel_CST_NOTE.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_CST_NOTE.TabIndex = 186
        Me._lblLevel_CST_NOTE.Visible = False
        '
        '_pcb_CST_MIX
        '
        Me._pcb_CST_MIX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_CST_MIX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pcb_CST_MIX.ForeColor = System.Drawing.Color.Black
        Me._pcb_CST_MIX.Location = New System.Drawing.Point(588, 16)
        Me._pcb_CST_MIX.Name = "_pcb_CST_MIX"
        Me._pcb_CST_MIX.Size = New System.Drawing.Size(65, 35)
        Me._pcb_CST_MIX.TabIndex = 185
        Me._pcb_CST_MIX.Text = "CST MISTO"
        Me._pcb_CST_MIX.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._pcb_CST_MIX.Visible = False
        '
        '_lblWarning_CST_MIX
        '
        Me._lblWarning_CST_MIX.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_CST_MIX.BackgroundImage = CType(resources.GetObject("_lblWarning_CST_MIX.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_CST_MIX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_CST_MIX.Location = New System.Drawing.Point(588, 89)
        Me._lblWarning_CST_MIX.Name = "_lblWarning_CST_MIX"
        Me._lblWarning_CST_MIX.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_CST_MIX.TabIndex = 184
        Me._lblWarning_CST_MIX.TabStop = False
        Me._lblWarning_CST_MIX.Visible = False
        '
        '_pcb_CST_COIN
        '
        Me._pcb_CST_COIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_CST_COIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pcb_CST_COIN.ForeColor = System.Drawing.Color.Black
        Me._pcb_CST_COIN.Location = New System.Drawing.Point(588, 123)
        Me._pcb_CST_COIN.Name = "_pcb_CST_COIN"
        Me._pcb_CST_COIN.Size = New System.Drawing.Size(65, 35)
        Me._pcb_CST_COIN.TabIndex = 182
        Me._pcb_CST_COIN.Text = "CST MONETE"
        Me._pcb_CST_COIN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._pcb_CST_COIN.Visible = False
        '
        '_lblWarning_CST_COIN
        '
        Me._lblWarning_CST_COIN.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_CST_COIN.BackgroundImage = CType(resources.GetObject("_lblWarning_CST_COIN.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_CST_COIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_CST_COIN.Location = New System.Drawing.Point(588, 197)
        Me._lblWarning_CST_COIN.Name = "_lblWarning_CST_COIN"
        Me._lblWarning_CST_COIN.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_CST_COIN.TabIndex = 181
        Me._lblWarning_CST_COIN.TabStop = False
        Me._lblWarning_CST_COIN.Visible = False
        '
        '_pcb_CST_NOTE
        '
        Me._pcb_CST_NOTE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_CST_NOTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pcb_CST_NOTE.ForeColor = System.Drawing.Color.Black
        Me._pcb_CST_NOTE.Location = New System.Drawing.Point(517, 16)
        Me._pcb_CST_NOTE.Name = "_pcb_CST_NOTE"
        Me._pcb_CST_NOTE.Size = New System.Drawing.Size(65, 35)
        Me._pcb_CST_NOTE.TabIndex = 179
        Me._pcb_CST_NOTE.Text = "CST NOTE"
        Me._pcb_CST_NOTE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._pcb_CST_NOTE.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(493, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 20)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "€"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblWarning_CST_NOTE
        '
        Me._lblWarning_CST_NOTE.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_CST_NOTE.BackgroundImage = CType(resources.GetObject("_lblWarning_CST_NOTE.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_CST_NOTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_CST_NOTE.Location = New System.Drawing.Point(517, 89)
        Me._lblWarning_CST_NOTE.Name = "_lblWarning_CST_NOTE"
        Me._lblWarning_CST_NOTE.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_CST_NOTE.TabIndex = 178
        Me._lblWarning_CST_NOTE.TabStop = False
        Me._lblWarning_CST_NOTE.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(662, 265)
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
        Me.Label2.Location = New System.Drawing.Point(326, 271)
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
        Me.Label4.Location = New System.Drawing.Point(161, 270)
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
        Me._lblTotCassetto.Location = New System.Drawing.Point(350, 270)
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
        Me._lblDescTotCassetto.Location = New System.Drawing.Point(350, 241)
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
        Me._lblLegenda_00.BackColor = System.Drawing.Color.DimGray
        Me._lblLegenda_00.Location = New System.Drawing.Point(427, 311)
        Me._lblLegenda_00.Name = "_lblLegenda_00"
        Me._lblLegenda_00.Size = New System.Drawing.Size(255, 20)
        Me._lblLegenda_00.TabIndex = 170
        '
        '_lblWarning_00200
        '
        Me._lblWarning_00200.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00200.BackgroundImage = CType(resources.GetObject("_lblWarning_00200.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00200.Location = New System.Drawing.Point(517, 197)
        Me._lblWarning_00200.Name = "_lblWarning_00200"
        Me._lblWarning_00200.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00200.TabIndex = 169
        Me._lblWarning_00200.TabStop = False
        Me._lblWarning_00200.Visible = False
        '
        '_lblWarning_00100
        '
        Me._lblWarning_00100.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00100.BackgroundImage = CType(resources.GetObject("_lblWarning_00100.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00100.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00100.Location = New System.Drawing.Point(446, 197)
        Me._lblWarning_00100.Name = "_lblWarning_00100"
        Me._lblWarning_00100.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00100.TabIndex = 168
        Me._lblWarning_00100.TabStop = False
        Me._lblWarning_00100.Visible = False
        '
        '_lblWarning_00050
        '
        Me._lblWarning_00050.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00050.BackgroundImage = CType(resources.GetObject("_lblWarning_00050.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00050.Location = New System.Drawing.Point(375, 197)
        Me._lblWarning_00050.Name = "_lblWarning_00050"
        Me._lblWarning_00050.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00050.TabIndex = 167
        Me._lblWarning_00050.TabStop = False
        Me._lblWarning_00050.Visible = False
        '
        '_lblWarning_00020
        '
        Me._lblWarning_00020.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00020.BackgroundImage = CType(resources.GetObject("_lblWarning_00020.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00020.Location = New System.Drawing.Point(304, 197)
        Me._lblWarning_00020.Name = "_lblWarning_00020"
        Me._lblWarning_00020.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00020.TabIndex = 166
        Me._lblWarning_00020.TabStop = False
        Me._lblWarning_00020.Visible = False
        '
        '_lblWarning_00010
        '
        Me._lblWarning_00010.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00010.BackgroundImage = CType(resources.GetObject("_lblWarning_00010.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00010.Location = New System.Drawing.Point(233, 197)
        Me._lblWarning_00010.Name = "_lblWarning_00010"
        Me._lblWarning_00010.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00010.TabIndex = 165
        Me._lblWarning_00010.TabStop = False
        Me._lblWarning_00010.Visible = False
        '
        '_lblWarning_00005
        '
        Me._lblWarning_00005.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00005.BackgroundImage = CType(resources.GetObject("_lblWarning_00005.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00005.Location = New System.Drawing.Point(162, 197)
        Me._lblWarning_00005.Name = "_lblWarning_00005"
        Me._lblWarning_00005.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00005.TabIndex = 164
        Me._lblWarning_00005.TabStop = False
        Me._lblWarning_00005.Visible = False
        '
        '_lblWarning_00002
        '
        Me._lblWarning_00002.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00002.BackgroundImage = CType(resources.GetObject("_lblWarning_00002.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00002.Location = New System.Drawing.Point(91, 197)
        Me._lblWarning_00002.Name = "_lblWarning_00002"
        Me._lblWarning_00002.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00002.TabIndex = 163
        Me._lblWarning_00002.TabStop = False
        Me._lblWarning_00002.Visible = False
        '
        '_lblWarning_00001
        '
        Me._lblWarning_00001.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00001.BackgroundImage = CType(resources.GetObject("_lblWarning_00001.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00001.Location = New System.Drawing.Point(20, 197)
        Me._lblWarning_00001.Name = "_lblWarning_00001"
        Me._lblWarning_00001.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00001.TabIndex = 162
        Me._lblWarning_00001.TabStop = False
        Me._lblWarning_00001.Visible = False
        '
        '_lblWarning_50000
        '
        Me._lblWarning_50000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_50000.BackgroundImage = CType(resources.GetObject("_lblWarning_50000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_50000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_50000.Location = New System.Drawing.Point(446, 89)
        Me._lblWarning_50000.Name = "_lblWarning_50000"
        Me._lblWarning_50000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_50000.TabIndex = 161
        Me._lblWarning_50000.TabStop = False
        Me._lblWarning_50000.Visible = False
        '
        '_lblWarning_20000
        '
        Me._lblWarning_20000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_20000.BackgroundImage = CType(resources.GetObject("_lblWarning_20000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_20000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_20000.Location = New System.Drawing.Point(375, 89)
        Me._lblWarning_20000.Name = "_lblWarning_20000"
        Me._lblWarning_20000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_20000.TabIndex = 160
        Me._lblWarning_20000.TabStop = False
        Me._lblWarning_20000.Visible = False
        '
        '_lblWarning_10000
        '
        Me._lblWarning_10000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_10000.BackgroundImage = CType(resources.GetObject("_lblWarning_10000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_10000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_10000.Location = New System.Drawing.Point(304, 89)
        Me._lblWarning_10000.Name = "_lblWarning_10000"
        Me._lblWarning_10000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_10000.TabIndex = 159
        Me._lblWarning_10000.TabStop = False
        Me._lblWarning_10000.Visible = False
        '
        '_lblWarning_05000
        '
        Me._lblWarning_05000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_05000.BackgroundImage = CType(resources.GetObject("_lblWarning_05000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_05000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_05000.Location = New System.Drawing.Point(233, 89)
        Me._lblWarning_05000.Name = "_lblWarning_05000"
        Me._lblWarning_05000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_05000.TabIndex = 158
        Me._lblWarning_05000.TabStop = False
        Me._lblWarning_05000.Visible = False
        '
        '_lblWarning_02000
        '
        Me._lblWarning_02000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_02000.BackgroundImage = CType(resources.GetObject("_lblWarning_02000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_02000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_02000.Location = New System.Drawing.Point(162, 89)
        Me._lblWarning_02000.Name = "_lblWarning_02000"
        Me._lblWarning_02000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_02000.TabIndex = 157
        Me._lblWarning_02000.TabStop = False
        Me._lblWarning_02000.Visible = False
        '
        '_lblWarning_01000
        '
        Me._lblWarning_01000.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_01000.BackgroundImage = CType(resources.GetObject("_lblWarning_01000.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_01000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_01000.Location = New System.Drawing.Point(91, 89)
        Me._lblWarning_01000.Name = "_lblWarning_01000"
        Me._lblWarning_01000.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_01000.TabIndex = 156
        Me._lblWarning_01000.TabStop = False
        Me._lblWarning_01000.Visible = False
        '
        '_lblWarning_00500
        '
        Me._lblWarning_00500.BackColor = System.Drawing.Color.Silver
        Me._lblWarning_00500.BackgroundImage = CType(resources.GetObject("_lblWarning_00500.BackgroundImage"), System.Drawing.Image)
        Me._lblWarning_00500.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._lblWarning_00500.Location = New System.Drawing.Point(20, 89)
        Me._lblWarning_00500.Name = "_lblWarning_00500"
        Me._lblWarning_00500.Size = New System.Drawing.Size(65, 25)
        Me._lblWarning_00500.TabIndex = 155
        Me._lblWarning_00500.TabStop = False
        Me._lblWarning_00500.Visible = False
        '
        '_lblDescTotale
        '
        Me._lblDescTotale.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotale.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotale.Location = New System.Drawing.Point(516, 230)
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
        Me._lblDescTotMonete.Location = New System.Drawing.Point(183, 241)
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
        Me._lblDescTotBanconote.Location = New System.Drawing.Point(16, 240)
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
        Me._lblTotale.Location = New System.Drawing.Point(516, 265)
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
        Me._lblTotMonete.Location = New System.Drawing.Point(183, 271)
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
        Me._lblTotBanconote.Location = New System.Drawing.Point(16, 270)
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
        Me._lblCount_00100.Location = New System.Drawing.Point(446, 174)
        Me._lblCount_00100.Name = "_lblCount_00100"
        Me._lblCount_00100.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00100.TabIndex = 142
        Me._lblCount_00100.Text = "88888"
        Me._lblCount_00100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00100.Visible = False
        '
        '_lblCount_00050
        '
        Me._lblCount_00050.BackColor = System.Drawing.Color.White
        Me._lblCount_00050.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00050.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00050.Location = New System.Drawing.Point(375, 173)
        Me._lblCount_00050.Name = "_lblCount_00050"
        Me._lblCount_00050.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00050.TabIndex = 141
        Me._lblCount_00050.Text = "88888"
        Me._lblCount_00050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00050.Visible = False
        '
        '_lblCount_00020
        '
        Me._lblCount_00020.BackColor = System.Drawing.Color.White
        Me._lblCount_00020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00020.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00020.Location = New System.Drawing.Point(304, 174)
        Me._lblCount_00020.Name = "_lblCount_00020"
        Me._lblCount_00020.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00020.TabIndex = 140
        Me._lblCount_00020.Text = "88888"
        Me._lblCount_00020.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00020.Visible = False
        '
        '_lblCount_00010
        '
        Me._lblCount_00010.BackColor = System.Drawing.Color.White
        Me._lblCount_00010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00010.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00010.Location = New System.Drawing.Point(233, 174)
        Me._lblCount_00010.Name = "_lblCount_00010"
        Me._lblCount_00010.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00010.TabIndex = 139
        Me._lblCount_00010.Text = "88888"
        Me._lblCount_00010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00010.Visible = False
        '
        '_lblCount_00005
        '
        Me._lblCount_00005.BackColor = System.Drawing.Color.White
        Me._lblCount_00005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00005.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00005.Location = New System.Drawing.Point(162, 174)
        Me._lblCount_00005.Name = "_lblCount_00005"
        Me._lblCount_00005.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00005.TabIndex = 138
        Me._lblCount_00005.Text = "88888"
        Me._lblCount_00005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00005.Visible = False
        '
        '_lblCount_00002
        '
        Me._lblCount_00002.BackColor = System.Drawing.Color.White
        Me._lblCount_00002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00002.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00002.Location = New System.Drawing.Point(91, 173)
        Me._lblCount_00002.Name = "_lblCount_00002"
        Me._lblCount_00002.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00002.TabIndex = 137
        Me._lblCount_00002.Text = "88888"
        Me._lblCount_00002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00002.Visible = False
        '
        '_lblCount_00001
        '
        Me._lblCount_00001.BackColor = System.Drawing.Color.White
        Me._lblCount_00001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00001.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00001.Location = New System.Drawing.Point(20, 173)
        Me._lblCount_00001.Name = "_lblCount_00001"
        Me._lblCount_00001.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00001.TabIndex = 136
        Me._lblCount_00001.Text = "88888"
        Me._lblCount_00001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00001.Visible = False
        '
        '_lblCount_50000
        '
        Me._lblCount_50000.BackColor = System.Drawing.Color.White
        Me._lblCount_50000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_50000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_50000.Location = New System.Drawing.Point(446, 66)
        Me._lblCount_50000.Name = "_lblCount_50000"
        Me._lblCount_50000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_50000.TabIndex = 135
        Me._lblCount_50000.Text = "88888"
        Me._lblCount_50000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_50000.Visible = False
        '
        '_lblCount_20000
        '
        Me._lblCount_20000.BackColor = System.Drawing.Color.White
        Me._lblCount_20000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_20000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_20000.Location = New System.Drawing.Point(375, 66)
        Me._lblCount_20000.Name = "_lblCount_20000"
        Me._lblCount_20000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_20000.TabIndex = 134
        Me._lblCount_20000.Text = "88888"
        Me._lblCount_20000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_20000.Visible = False
        '
        '_lblCount_10000
        '
        Me._lblCount_10000.BackColor = System.Drawing.Color.White
        Me._lblCount_10000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_10000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_10000.Location = New System.Drawing.Point(304, 66)
        Me._lblCount_10000.Name = "_lblCount_10000"
        Me._lblCount_10000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_10000.TabIndex = 133
        Me._lblCount_10000.Text = "88888"
        Me._lblCount_10000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_10000.Visible = False
        '
        '_lblCount_02000
        '
        Me._lblCount_02000.BackColor = System.Drawing.Color.White
        Me._lblCount_02000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_02000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_02000.Location = New System.Drawing.Point(162, 66)
        Me._lblCount_02000.Name = "_lblCount_02000"
        Me._lblCount_02000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_02000.TabIndex = 131
        Me._lblCount_02000.Text = "88888"
        Me._lblCount_02000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_02000.Visible = False
        '
        '_lblCount_01000
        '
        Me._lblCount_01000.BackColor = System.Drawing.Color.White
        Me._lblCount_01000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_01000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_01000.Location = New System.Drawing.Point(91, 66)
        Me._lblCount_01000.Name = "_lblCount_01000"
        Me._lblCount_01000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_01000.TabIndex = 130
        Me._lblCount_01000.Text = "88888"
        Me._lblCount_01000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_01000.Visible = False
        '
        '_lblCount_00500
        '
        Me._lblCount_00500.BackColor = System.Drawing.Color.White
        Me._lblCount_00500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00500.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00500.Location = New System.Drawing.Point(20, 66)
        Me._lblCount_00500.Name = "_lblCount_00500"
        Me._lblCount_00500.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00500.TabIndex = 129
        Me._lblCount_00500.Text = "88888"
        Me._lblCount_00500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00500.Visible = False
        '
        '_lblLevel_50000
        '
        Me._lblLevel_50000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_50000.Location = New System.Drawing.Point(446, 54)
        Me._lblLevel_50000.Name = "_lblLevel_50000"
        Me._lblLevel_50000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_50000.TabIndex = 128
        Me._lblLevel_50000.Visible = False
        '
        '_lblLevel_20000
        '
        Me._lblLevel_20000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_20000.Location = New System.Drawing.Point(375, 54)
        Me._lblLevel_20000.Name = "_lblLevel_20000"
        Me._lblLevel_20000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_20000.TabIndex = 127
        Me._lblLevel_20000.Visible = False
        '
        '_lblLevel_10000
        '
        Me._lblLevel_10000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_10000.Location = New System.Drawing.Point(304, 54)
        Me._lblLevel_10000.Name = "_lblLevel_10000"
        Me._lblLevel_10000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_10000.TabIndex = 126
        Me._lblLevel_10000.Visible = False
        '
        '_lblLevel_05000
        '
        Me._lblLevel_05000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_05000.Location = New System.Drawing.Point(233, 54)
        Me._lblLevel_05000.Name = "_lblLevel_05000"
        Me._lblLevel_05000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_05000.TabIndex = 125
        Me._lblLevel_05000.Visible = False
        '
        '_lblLevel_02000
        '
        Me._lblLevel_02000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_02000.Location = New System.Drawing.Point(162, 54)
        Me._lblLevel_02000.Name = "_lblLevel_02000"
        Me._lblLevel_02000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_02000.TabIndex = 124
        Me._lblLevel_02000.Visible = False
        '
        '_lblLevel_01000
        '
        Me._lblLevel_01000.BackColor = System.Drawing.Color.Green
        Me._lblLevel_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_01000.Location = New System.Drawing.Point(91, 54)
        Me._lblLevel_01000.Name = "_lblLevel_01000"
        Me._lblLevel_01000.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_01000.TabIndex = 123
        Me._lblLevel_01000.Visible = False
        '
        '_lblLevel_00500
        '
        Me._lblLevel_00500.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00500.Location = New System.Drawing.Point(20, 54)
        Me._lblLevel_00500.Name = "_lblLevel_00500"
        Me._lblLevel_00500.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00500.TabIndex = 122
        Me._lblLevel_00500.Visible = False
        '
        '_lblLevel_00200
        '
        Me._lblLevel_00200.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00200.Location = New System.Drawing.Point(517, 161)
        Me._lblLevel_00200.Name = "_lblLevel_00200"
        Me._lblLevel_00200.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00200.TabIndex = 121
        Me._lblLevel_00200.Visible = False
        '
        '_lblLevel_00100
        '
        Me._lblLevel_00100.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00100.Location = New System.Drawing.Point(446, 161)
        Me._lblLevel_00100.Name = "_lblLevel_00100"
        Me._lblLevel_00100.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00100.TabIndex = 120
        Me._lblLevel_00100.Visible = False
        '
        '_lblLevel_00050
        '
        Me._lblLevel_00050.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00050.Location = New System.Drawing.Point(375, 161)
        Me._lblLevel_00050.Name = "_lblLevel_00050"
        Me._lblLevel_00050.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00050.TabIndex = 119
        Me._lblLevel_00050.Visible = False
        '
        '_lblLevel_00020
        '
        Me._lblLevel_00020.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00020.Location = New System.Drawing.Point(304, 161)
        Me._lblLevel_00020.Name = "_lblLevel_00020"
        Me._lblLevel_00020.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00020.TabIndex = 118
        Me._lblLevel_00020.Visible = False
        '
        '_lblLevel_00010
        '
        Me._lblLevel_00010.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00010.Location = New System.Drawing.Point(233, 161)
        Me._lblLevel_00010.Name = "_lblLevel_00010"
        Me._lblLevel_00010.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00010.TabIndex = 117
        Me._lblLevel_00010.Visible = False
        '
        '_lblLevel_00005
        '
        Me._lblLevel_00005.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00005.Location = New System.Drawing.Point(162, 161)
        Me._lblLevel_00005.Name = "_lblLevel_00005"
        Me._lblLevel_00005.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00005.TabIndex = 116
        Me._lblLevel_00005.Visible = False
        '
        '_lblLevel_00002
        '
        Me._lblLevel_00002.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00002.Location = New System.Drawing.Point(91, 161)
        Me._lblLevel_00002.Name = "_lblLevel_00002"
        Me._lblLevel_00002.Size = New System.Drawing.Size(65, 10)
        Me._lblLevel_00002.TabIndex = 115
        Me._lblLevel_00002.Visible = False
        '
        '_lblLevel_00001
        '
        Me._lblLevel_00001.BackColor = System.Drawing.Color.Green
        Me._lblLevel_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLevel_00001.Location = New System.Drawing.Point(20, 161)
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
        Me._pcb_00200.Location = New System.Drawing.Point(517, 123)
        Me._pcb_00200.Name = "_pcb_00200"
        Me._pcb_00200.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00200.TabIndex = 113
        Me._pcb_00200.TabStop = False
        Me._pcb_00200.Visible = False
        '
        '_pcb_00100
        '
        Me._pcb_00100.BackgroundImage = CType(resources.GetObject("_pcb_00100.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00100.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00100.Location = New System.Drawing.Point(446, 123)
        Me._pcb_00100.Name = "_pcb_00100"
        Me._pcb_00100.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00100.TabIndex = 112
        Me._pcb_00100.TabStop = False
        Me._pcb_00100.Visible = False
        '
        '_pcb_00050
        '
        Me._pcb_00050.BackgroundImage = CType(resources.GetObject("_pcb_00050.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00050.Location = New System.Drawing.Point(375, 123)
        Me._pcb_00050.Name = "_pcb_00050"
        Me._pcb_00050.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00050.TabIndex = 111
        Me._pcb_00050.TabStop = False
        Me._pcb_00050.Visible = False
        '
        '_pcb_00020
        '
        Me._pcb_00020.BackgroundImage = CType(resources.GetObject("_pcb_00020.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00020.Location = New System.Drawing.Point(304, 123)
        Me._pcb_00020.Name = "_pcb_00020"
        Me._pcb_00020.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00020.TabIndex = 110
        Me._pcb_00020.TabStop = False
        Me._pcb_00020.Visible = False
        '
        '_pcb_00010
        '
        Me._pcb_00010.BackgroundImage = CType(resources.GetObject("_pcb_00010.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00010.Location = New System.Drawing.Point(233, 123)
        Me._pcb_00010.Name = "_pcb_00010"
        Me._pcb_00010.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00010.TabIndex = 109
        Me._pcb_00010.TabStop = False
        Me._pcb_00010.Visible = False
        '
        '_pcb_00005
        '
        Me._pcb_00005.BackgroundImage = CType(resources.GetObject("_pcb_00005.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00005.Location = New System.Drawing.Point(162, 123)
        Me._pcb_00005.Name = "_pcb_00005"
        Me._pcb_00005.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00005.TabIndex = 108
        Me._pcb_00005.TabStop = False
        Me._pcb_00005.Visible = False
        '
        '_pcb_00002
        '
        Me._pcb_00002.BackgroundImage = CType(resources.GetObject("_pcb_00002.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00002.Location = New System.Drawing.Point(91, 123)
        Me._pcb_00002.Name = "_pcb_00002"
        Me._pcb_00002.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00002.TabIndex = 107
        Me._pcb_00002.TabStop = False
        Me._pcb_00002.Visible = False
        '
        '_pcb_00001
        '
        Me._pcb_00001.BackgroundImage = CType(resources.GetObject("_pcb_00001.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00001.Location = New System.Drawing.Point(20, 123)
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
        Me._pcb_50000.Location = New System.Drawing.Point(446, 16)
        Me._pcb_50000.Name = "_pcb_50000"
        Me._pcb_50000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_50000.TabIndex = 105
        Me._pcb_50000.TabStop = False
        Me._pcb_50000.Visible = False
        '
        '_pcb_20000
        '
        Me._pcb_20000.BackgroundImage = CType(resources.GetObject("_pcb_20000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_20000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_20000.Location = New System.Drawing.Point(375, 16)
        Me._pcb_20000.Name = "_pcb_20000"
        Me._pcb_20000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_20000.TabIndex = 104
        Me._pcb_20000.TabStop = False
        Me._pcb_20000.Visible = False
        '
        '_pcb_10000
        '
        Me._pcb_10000.BackgroundImage = CType(resources.GetObject("_pcb_10000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_10000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_10000.Enabled = False
        Me._pcb_10000.Location = New System.Drawing.Point(304, 16)
        Me._pcb_10000.Name = "_pcb_10000"
        Me._pcb_10000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_10000.TabIndex = 103
        Me._pcb_10000.TabStop = False
        Me._pcb_10000.Visible = False
        '
        '_pcb_05000
        '
        Me._pcb_05000.BackgroundImage = CType(resources.GetObject("_pcb_05000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_05000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_05000.Location = New System.Drawing.Point(233, 16)
        Me._pcb_05000.Name = "_pcb_05000"
        Me._pcb_05000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_05000.TabIndex = 102
        Me._pcb_05000.TabStop = False
        Me._pcb_05000.Visible = False
        '
        '_pcb_02000
        '
        Me._pcb_02000.BackgroundImage = CType(resources.GetObject("_pcb_02000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_02000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_02000.Location = New System.Drawing.Point(162, 16)
        Me._pcb_02000.Name = "_pcb_02000"
        Me._pcb_02000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_02000.TabIndex = 101
        Me._pcb_02000.TabStop = False
        Me._pcb_02000.Visible = False
        '
        '_pcb_01000
        '
        Me._pcb_01000.BackgroundImage = CType(resources.GetObject("_pcb_01000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_01000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_01000.Location = New System.Drawing.Point(91, 16)
        Me._pcb_01000.Name = "_pcb_01000"
        Me._pcb_01000.Size = New System.Drawing.Size(65, 35)
        Me._pcb_01000.TabIndex = 100
        Me._pcb_01000.TabStop = False
        Me._pcb_01000.Visible = False
        '
        '_pcb_00500
        '
        Me._pcb_00500.BackgroundImage = CType(resources.GetObject("_pcb_00500.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00500.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00500.Location = New System.Drawing.Point(20, 16)
        Me._pcb_00500.Name = "_pcb_00500"
        Me._pcb_00500.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00500.TabIndex = 98
        Me._pcb_00500.TabStop = False
        Me._pcb_00500.Visible = False
        '
        '_rtbTEST
        '
        Me._rtbTEST.BackColor = System.Drawing.Color.Black
        Me._rtbTEST.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rtbTEST.ForeColor = System.Drawing.Color.White
        Me._rtbTEST.Location = New System.Drawing.Point(7, 171)
        Me._rtbTEST.Name = "_rtbTEST"
        Me._rtbTEST.ReadOnly = True
        Me._rtbTEST.Size = New System.Drawing.Size(170, 29)
        Me._rtbTEST.TabIndex = 97
        Me._rtbTEST.Text = ""
        Me._rtbTEST.Visible = False
        '
        '_btnDEBUG
        '
        Me._btnDEBUG.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDEBUG.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDEBUG.ForeColor = System.Drawing.Color.Blue
        Me._btnDEBUG.Location = New System.Drawing.Point(773, 516)
        Me._btnDEBUG.Name = "_btnDEBUG"
        Me._btnDEBUG.Size = New System.Drawing.Size(120, 40)
        Me._btnDEBUG.TabIndex = 98
        Me._btnDEBUG.Text = "DEBUG"
        Me._btnDEBUG.UseVisualStyleBackColor = False
        '
        '_lblHEARTBEAT
        '
        Me._lblHEARTBEAT.ForeColor = System.Drawing.Color.Black
        Me._lblHEARTBEAT.Location = New System.Drawing.Point(456, 591)
        Me._lblHEARTBEAT.Name = "_lblHEARTBEAT"
        Me._lblHEARTBEAT.Size = New System.Drawing.Size(304, 23)
        Me._lblHEARTBEAT.TabIndex = 99
        Me._lblHEARTBEAT.Text = "HEARTBEAT"
        '
        '_btnPrelievo
        '
        Me._btnPrelievo.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrelievo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrelievo.ForeColor = System.Drawing.Color.Blue
        Me._btnPrelievo.Location = New System.Drawing.Point(25, 429)
        Me._btnPrelievo.Name = "_btnPrelievo"
        Me._btnPrelievo.Size = New System.Drawing.Size(91, 40)
        Me._btnPrelievo.TabIndex = 190
        Me._btnPrelievo.Text = "PRELIEVO"
        Me._btnPrelievo.UseVisualStyleBackColor = False
        '
        '_btnDeposito
        '
        Me._btnDeposito.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDeposito.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDeposito.ForeColor = System.Drawing.Color.Blue
        Me._btnDeposito.Location = New System.Drawing.Point(122, 429)
        Me._btnDeposito.Name = "_btnDeposito"
        Me._btnDeposito.Size = New System.Drawing.Size(91, 40)
        Me._btnDeposito.TabIndex = 191
        Me._btnDeposito.Text = "DEPOSITO"
        Me._btnDeposito.UseVisualStyleBackColor = False
        '
        '_btnCambio
        '
        Me._btnCambio.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCambio.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCambio.ForeColor = System.Drawing.Color.Blue
        Me._btnCambio.Location = New System.Drawing.Point(219, 429)
        Me._btnCambio.Name = "_btnCambio"
        Me._btnCambio.Size = New System.Drawing.Size(91, 85)
        Me._btnCambio.TabIndex = 192
        Me._btnCambio.Text = "CAMBIO"
        Me._btnCambio.UseVisualStyleBackColor = False
        '
        '_btnReset
        '
        Me._btnReset.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnReset.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnReset.ForeColor = System.Drawing.Color.Blue
        Me._btnReset.Location = New System.Drawing.Point(8, 27)
        Me._btnReset.Name = "_btnReset"
        Me._btnReset.Size = New System.Drawing.Size(170, 25)
        Me._btnReset.TabIndex = 193
        Me._btnReset.Text = "RESET"
        Me._btnReset.UseVisualStyleBackColor = False
        '
        '_btnArresta
        '
        Me._btnArresta.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnArresta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnArresta.ForeColor = System.Drawing.Color.Blue
        Me._btnArresta.Location = New System.Drawing.Point(122, 12)
        Me._btnArresta.Name = "_btnArresta"
        Me._btnArresta.Size = New System.Drawing.Size(71, 25)
        Me._btnArresta.TabIndex = 194
        Me._btnArresta.Text = "ARRESTA"
        Me._btnArresta.UseVisualStyleBackColor = False
        Me._btnArresta.Visible = False
        '
        '_btnRiavvia
        '
        Me._btnRiavvia.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRiavvia.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRiavvia.ForeColor = System.Drawing.Color.Blue
        Me._btnRiavvia.Location = New System.Drawing.Point(8, 58)
        Me._btnRiavvia.Name = "_btnRiavvia"
        Me._btnRiavvia.Size = New System.Drawing.Size(170, 25)
        Me._btnRiavvia.TabIndex = 195
        Me._btnRiavvia.Text = "RIAVVIA"
        Me._btnRiavvia.UseVisualStyleBackColor = False
        '
        '_btnRCWSblocca
        '
        Me._btnRCWSblocca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRCWSblocca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRCWSblocca.ForeColor = System.Drawing.Color.Blue
        Me._btnRCWSblocca.Location = New System.Drawing.Point(8, 182)
        Me._btnRCWSblocca.Name = "_btnRCWSblocca"
        Me._btnRCWSblocca.Size = New System.Drawing.Size(170, 25)
        Me._btnRCWSblocca.TabIndex = 199
        Me._btnRCWSblocca.Text = "RCW SBLOCCA"
        Me._btnRCWSblocca.UseVisualStyleBackColor = False
        '
        '_btnRCWBlocca
        '
        Me._btnRCWBlocca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRCWBlocca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRCWBlocca.ForeColor = System.Drawing.Color.Blue
        Me._btnRCWBlocca.Location = New System.Drawing.Point(8, 151)
        Me._btnRCWBlocca.Name = "_btnRCWBlocca"
        Me._btnRCWBlocca.Size = New System.Drawing.Size(170, 25)
        Me._btnRCWBlocca.TabIndex = 198
        Me._btnRCWBlocca.Text = "RCW BLOCCA"
        Me._btnRCWBlocca.UseVisualStyleBackColor = False
        '
        '_btnRBWSblocca
        '
        Me._btnRBWSblocca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRBWSblocca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRBWSblocca.ForeColor = System.Drawing.Color.Blue
        Me._btnRBWSblocca.Location = New System.Drawing.Point(8, 120)
        Me._btnRBWSblocca.Name = "_btnRBWSblocca"
        Me._btnRBWSblocca.Size = New System.Drawing.Size(170, 25)
        Me._btnRBWSblocca.TabIndex = 197
        Me._btnRBWSblocca.Text = "RBW SBLOCCA"
        Me._btnRBWSblocca.UseVisualStyleBackColor = False
        '
        '_btnRBWBlocca
        '
        Me._btnRBWBlocca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRBWBlocca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRBWBlocca.ForeColor = System.Drawing.Color.Blue
        Me._btnRBWBlocca.Location = New System.Drawing.Point(8, 89)
        Me._btnRBWBlocca.Name = "_btnRBWBlocca"
        Me._btnRBWBlocca.Size = New System.Drawing.Size(170, 25)
        Me._btnRBWBlocca.TabIndex = 196
        Me._btnRBWBlocca.Text = "RBW BLOCCA"
        Me._btnRBWBlocca.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 20)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "CARICA DALL' ENTRATA"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCSTIF
        '
        Me._lblCSTIF.BackColor = System.Drawing.Color.Silver
        Me._lblCSTIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCSTIF.ForeColor = System.Drawing.Color.Black
        Me._lblCSTIF.Location = New System.Drawing.Point(8, 43)
        Me._lblCSTIF.Name = "_lblCSTIF"
        Me._lblCSTIF.Size = New System.Drawing.Size(171, 20)
        Me._lblCSTIF.TabIndex = 200
        Me._lblCSTIF.Text = "CARICA DAL CASSETTO"
        Me._lblCSTIF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnCaricaDaEntrataINIZIO
        '
        Me._btnCaricaDaEntrataINIZIO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCaricaDaEntrataINIZIO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCaricaDaEntrataINIZIO.ForeColor = System.Drawing.Color.Blue
        Me._btnCaricaDaEntrataINIZIO.Location = New System.Drawing.Point(185, 8)
        Me._btnCaricaDaEntrataINIZIO.Name = "_btnCaricaDaEntrataINIZIO"
        Me._btnCaricaDaEntrataINIZIO.Size = New System.Drawing.Size(85, 25)
        Me._btnCaricaDaEntrataINIZIO.TabIndex = 201
        Me._btnCaricaDaEntrataINIZIO.Text = "INIZIO"
        Me._btnCaricaDaEntrataINIZIO.UseVisualStyleBackColor = False
        '
        '_btnCaricaDaCassettoINIZIO
        '
        Me._btnCaricaDaCassettoINIZIO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCaricaDaCassettoINIZIO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCaricaDaCassettoINIZIO.ForeColor = System.Drawing.Color.Blue
        Me._btnCaricaDaCassettoINIZIO.Location = New System.Drawing.Point(185, 40)
        Me._btnCaricaDaCassettoINIZIO.Name = "_btnCaricaDaCassettoINIZIO"
        Me._btnCaricaDaCassettoINIZIO.Size = New System.Drawing.Size(85, 25)
        Me._btnCaricaDaCassettoINIZIO.TabIndex = 202
        Me._btnCaricaDaCassettoINIZIO.Text = "INIZIO"
        Me._btnCaricaDaCassettoINIZIO.UseVisualStyleBackColor = False
        '
        '_btnCaricaDaCassettoFINE
        '
        Me._btnCaricaDaCassettoFINE.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCaricaDaCassettoFINE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCaricaDaCassettoFINE.ForeColor = System.Drawing.Color.Blue
        Me._btnCaricaDaCassettoFINE.Location = New System.Drawing.Point(276, 39)
        Me._btnCaricaDaCassettoFINE.Name = "_btnCaricaDaCassettoFINE"
        Me._btnCaricaDaCassettoFINE.Size = New System.Drawing.Size(85, 25)
        Me._btnCaricaDaCassettoFINE.TabIndex = 204
        Me._btnCaricaDaCassettoFINE.Text = "FINE"
        Me._btnCaricaDaCassettoFINE.UseVisualStyleBackColor = False
        '
        '_btnCaricaDaEntrataFINE
        '
        Me._btnCaricaDaEntrataFINE.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCaricaDaEntrataFINE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCaricaDaEntrataFINE.ForeColor = System.Drawing.Color.Blue
        Me._btnCaricaDaEntrataFINE.Location = New System.Drawing.Point(276, 8)
        Me._btnCaricaDaEntrataFINE.Name = "_btnCaricaDaEntrataFINE"
        Me._btnCaricaDaEntrataFINE.Size = New System.Drawing.Size(85, 25)
        Me._btnCaricaDaEntrataFINE.TabIndex = 203
        Me._btnCaricaDaEntrataFINE.Text = "FINE"
        Me._btnCaricaDaEntrataFINE.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 20)
        Me.Label7.TabIndex = 205
        Me.Label7.Text = "ARCHIVIAZIONE"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnArchiviazioneCompleta
        '
        Me._btnArchiviazioneCompleta.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnArchiviazioneCompleta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnArchiviazioneCompleta.ForeColor = System.Drawing.Color.Blue
        Me._btnArchiviazioneCompleta.Location = New System.Drawing.Point(7, 80)
        Me._btnArchiviazioneCompleta.Name = "_btnArchiviazioneCompleta"
        Me._btnArchiviazioneCompleta.Size = New System.Drawing.Size(170, 25)
        Me._btnArchiviazioneCompleta.TabIndex = 206
        Me._btnArchiviazioneCompleta.Text = "COMPLETA"
        Me._btnArchiviazioneCompleta.UseVisualStyleBackColor = False
        '
        '_btnArchiviazioneVerifica
        '
        Me._btnArchiviazioneVerifica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnArchiviazioneVerifica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnArchiviazioneVerifica.ForeColor = System.Drawing.Color.Blue
        Me._btnArchiviazioneVerifica.Location = New System.Drawing.Point(7, 143)
        Me._btnArchiviazioneVerifica.Name = "_btnArchiviazioneVerifica"
        Me._btnArchiviazioneVerifica.Size = New System.Drawing.Size(170, 25)
        Me._btnArchiviazioneVerifica.TabIndex = 210
        Me._btnArchiviazioneVerifica.Text = "VERIFICA"
        Me._btnArchiviazioneVerifica.UseVisualStyleBackColor = False
        '
        '_btnArchiviazioneSurplus
        '
        Me._btnArchiviazioneSurplus.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnArchiviazioneSurplus.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnArchiviazioneSurplus.ForeColor = System.Drawing.Color.Blue
        Me._btnArchiviazioneSurplus.Location = New System.Drawing.Point(7, 112)
        Me._btnArchiviazioneSurplus.Name = "_btnArchiviazioneSurplus"
        Me._btnArchiviazioneSurplus.Size = New System.Drawing.Size(170, 25)
        Me._btnArchiviazioneSurplus.TabIndex = 211
        Me._btnArchiviazioneSurplus.Text = "SURPLUS"
        Me._btnArchiviazioneSurplus.UseVisualStyleBackColor = False
        '
        '_rdbSuCassetto
        '
        Me._rdbSuCassetto.AutoSize = True
        Me._rdbSuCassetto.Checked = True
        Me._rdbSuCassetto.ForeColor = System.Drawing.Color.Black
        Me._rdbSuCassetto.Location = New System.Drawing.Point(17, 31)
        Me._rdbSuCassetto.Name = "_rdbSuCassetto"
        Me._rdbSuCassetto.Size = New System.Drawing.Size(100, 17)
        Me._rdbSuCassetto.TabIndex = 212
        Me._rdbSuCassetto.TabStop = True
        Me._rdbSuCassetto.Text = "SU CASSETTO"
        Me._rdbSuCassetto.UseVisualStyleBackColor = True
        '
        '_rdbInUscita
        '
        Me._rdbInUscita.AutoSize = True
        Me._rdbInUscita.ForeColor = System.Drawing.Color.Black
        Me._rdbInUscita.Location = New System.Drawing.Point(17, 54)
        Me._rdbInUscita.Name = "_rdbInUscita"
        Me._rdbInUscita.Size = New System.Drawing.Size(78, 17)
        Me._rdbInUscita.TabIndex = 213
        Me._rdbInUscita.Text = "IN USCITA"
        Me._rdbInUscita.UseVisualStyleBackColor = True
        '
        '_panArchiviazione
        '
        Me._panArchiviazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panArchiviazione.Controls.Add(Me._rtbTEST)
        Me._panArchiviazione.Controls.Add(Me.Label7)
        Me._panArchiviazione.Controls.Add(Me._btnArchiviazioneVerifica)
        Me._panArchiviazione.Controls.Add(Me._btnArchiviazioneSurplus)
        Me._panArchiviazione.Controls.Add(Me._rdbInUscita)
        Me._panArchiviazione.Controls.Add(Me._rdbSuCassetto)
        Me._panArchiviazione.Controls.Add(Me._btnArchiviazioneCompleta)
        Me._panArchiviazione.Location = New System.Drawing.Point(711, 305)
        Me._panArchiviazione.Name = "_panArchiviazione"
        Me._panArchiviazione.Size = New System.Drawing.Size(187, 205)
        Me._panArchiviazione.TabIndex = 214
        '
        '_panCarico
        '
        Me._panCarico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panCarico.Controls.Add(Me.Label5)
        Me._panCarico.Controls.Add(Me._lblCSTIF)
        Me._panCarico.Controls.Add(Me._btnCaricaDaCassettoFINE)
        Me._panCarico.Controls.Add(Me._btnCaricaDaCassettoINIZIO)
        Me._panCarico.Controls.Add(Me._btnCaricaDaEntrataFINE)
        Me._panCarico.Controls.Add(Me._btnCaricaDaEntrataINIZIO)
        Me._panCarico.Location = New System.Drawing.Point(326, 434)
        Me._panCarico.Name = "_panCarico"
        Me._panCarico.Size = New System.Drawing.Size(378, 76)
        Me._panCarico.TabIndex = 215
        '
        '_panManutenzione
        '
        Me._panManutenzione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panManutenzione.Controls.Add(Me.Label8)
        Me._panManutenzione.Controls.Add(Me._btnRiavvia)
        Me._panManutenzione.Controls.Add(Me._btnReset)
        Me._panManutenzione.Controls.Add(Me._btnRCWSblocca)
        Me._panManutenzione.Controls.Add(Me._btnRBWBlocca)
        Me._panManutenzione.Controls.Add(Me._btnRCWBlocca)
        Me._panManutenzione.Controls.Add(Me._btnRBWSblocca)
        Me._panManutenzione.Location = New System.Drawing.Point(710, 83)
        Me._panManutenzione.Name = "_panManutenzione"
        Me._panManutenzione.Size = New System.Drawing.Size(188, 216)
        Me._panManutenzione.TabIndex = 216
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 20)
        Me.Label8.TabIndex = 190
        Me.Label8.Text = "MANUTENZIONE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnMASSA
        '
        Me._btnMASSA.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMASSA.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._btnMASSA.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnMASSA.ForeColor = System.Drawing.Color.Blue
        Me._btnMASSA.Location = New System.Drawing.Point(36, 565)
        Me._btnMASSA.Name = "_btnMASSA"
        Me._btnMASSA.Size = New System.Drawing.Size(93, 25)
        Me._btnMASSA.TabIndex = 217
        Me._btnMASSA.Text = "MASSA"
        Me._btnMASSA.UseVisualStyleBackColor = False
        '
        '_btnPrelievoDettagliato
        '
        Me._btnPrelievoDettagliato.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrelievoDettagliato.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrelievoDettagliato.ForeColor = System.Drawing.Color.Blue
        Me._btnPrelievoDettagliato.Location = New System.Drawing.Point(25, 474)
        Me._btnPrelievoDettagliato.Name = "_btnPrelievoDettagliato"
        Me._btnPrelievoDettagliato.Size = New System.Drawing.Size(188, 40)
        Me._btnPrelievoDettagliato.TabIndex = 218
        Me._btnPrelievoDettagliato.Text = "PRELIEVO DETTAGLIATO"
        Me._btnPrelievoDettagliato.UseVisualStyleBackColor = False
        '
        '_lblVers
        '
        Me._lblVers.AutoSize = True
        Me._lblVers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVers.ForeColor = System.Drawing.Color.Blue
        Me._lblVers.Location = New System.Drawing.Point(130, 58)
        Me._lblVers.Name = "_lblVers"
        Me._lblVers.Size = New System.Drawing.Size(36, 13)
        Me._lblVers.TabIndex = 219
        Me._lblVers.Text = "v 2.9"
        '
        '_tmrCTRLlistaEventi
        '
        Me._tmrCTRLlistaEventi.Enabled = True
        Me._tmrCTRLlistaEventi.Interval = 200
        '
        'B060_DispositivoGloryCashEVO
        '
        Me.AcceptButton = Me._btnMASSA
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.CancelButton = Me._btnMASSA
        Me.ClientSize = New System.Drawing.Size(904, 610)
        Me.Controls.Add(Me._lblVers)
        Me.Controls.Add(Me._btnPrelievoDettagliato)
        Me.Controls.Add(Me._lblNOTE_STATE)
        Me.Controls.Add(Me._btnMASSA)
        Me.Controls.Add(Me._btnArresta)
        Me.Controls.Add(Me._panManutenzione)
        Me.Controls.Add(Me._panCarico)
        Me.Controls.Add(Me._panArchiviazione)
        Me.Controls.Add(Me._btnCambio)
        Me.Controls.Add(Me._btnDeposito)
        Me.Controls.Add(Me._btnPrelievo)
        Me.Controls.Add(Me._lblHEARTBEAT)
        Me.Controls.Add(Me._btnDEBUG)
        Me.Controls.Add(Me._lsbTEST)
        Me.Controls.Add(Me._panINVENTARIO)
        Me.Controls.Add(Me._lblCAMBIODesc)
        Me.Controls.Add(Me._lblCAMBIO)
        Me.Controls.Add(Me._lblEuro3)
        Me.Controls.Add(Me._lblTOTALESCONTRINODesc)
        Me.Controls.Add(Me._lblTOTALESCONTRINO)
        Me.Controls.Add(Me._lblEuro1)
        Me.Controls.Add(Me._lblCOIN_STATE)
        Me.Controls.Add(Me._lblGUIDA)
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
        CType(Me._lblWarning_CST_MIX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_CST_COIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_CST_NOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_50000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_20000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_10000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_05000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_02000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_01000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._lblWarning_00500, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me._panArchiviazione.PerformLayout()
        Me._panCarico.ResumeLayout(False)
        Me._panManutenzione.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
