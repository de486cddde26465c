Partial Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B068_DispositivoVNEAutomaticCash))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._pcbLogo = New System.Windows.Forms.PictureBox()
        Me._lblEuro2 = New System.Windows.Forms.Label()
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._lblDepositoDESC = New System.Windows.Forms.Label()
        Me._lblDEPOSITO = New System.Windows.Forms.Label()
        Me._lblTOTALESCONTRINODesc = New System.Windows.Forms.Label()
        Me._lblTOTALESCONTRINO = New System.Windows.Forms.Label()
        Me._lblEuro1 = New System.Windows.Forms.Label()
        Me._lblCAMBIODesc = New System.Windows.Forms.Label()
        Me._lblCAMBIO = New System.Windows.Forms.Label()
        Me._lblEuro3 = New System.Windows.Forms.Label()
        Me._dtpAL = New System.Windows.Forms.DateTimePicker()
        Me._dtpDAL = New System.Windows.Forms.DateTimePicker()
        Me._btnCMD_72 = New System.Windows.Forms.Button()
        Me._btnCMD_71 = New System.Windows.Forms.Button()
        Me._btnCMD_70 = New System.Windows.Forms.Button()
        Me._btnCMD_65 = New System.Windows.Forms.Button()
        Me._btnCMD_60 = New System.Windows.Forms.Button()
        Me._lblGRANTotale = New System.Windows.Forms.Label()
        Me._lblGRANTotaleDESC = New System.Windows.Forms.Label()
        Me._grbMONETE = New System.Windows.Forms.GroupBox()
        Me._lblCoinTotale = New System.Windows.Forms.Label()
        Me._lblCoinTotaleDESC = New System.Windows.Forms.Label()
        Me._lblCoinStacker = New System.Windows.Forms.Label()
        Me._lblCoinStackerDESC = New System.Windows.Forms.Label()
        Me._lblCoinSubTot = New System.Windows.Forms.Label()
        Me._lbl200Level = New System.Windows.Forms.Label()
        Me._lbl100Level = New System.Windows.Forms.Label()
        Me._lbl050Level = New System.Windows.Forms.Label()
        Me._lbl020Level = New System.Windows.Forms.Label()
        Me._lbl010Level = New System.Windows.Forms.Label()
        Me._lbl005Level = New System.Windows.Forms.Label()
        Me._lbl002Level = New System.Windows.Forms.Label()
        Me._lbl001Level = New System.Windows.Forms.Label()
        Me._lbl200QTA = New System.Windows.Forms.Label()
        Me._lbl100QTA = New System.Windows.Forms.Label()
        Me._lbl050QTA = New System.Windows.Forms.Label()
        Me._lbl020QTA = New System.Windows.Forms.Label()
        Me._lbl010QTA = New System.Windows.Forms.Label()
        Me._lbl005QTA = New System.Windows.Forms.Label()
        Me._lbl002QTA = New System.Windows.Forms.Label()
        Me._lbl001QTA = New System.Windows.Forms.Label()
        Me._pcb_00200 = New System.Windows.Forms.PictureBox()
        Me._pcb_00100 = New System.Windows.Forms.PictureBox()
        Me._pcb_00050 = New System.Windows.Forms.PictureBox()
        Me._pcb_00020 = New System.Windows.Forms.PictureBox()
        Me._pcb_00001 = New System.Windows.Forms.PictureBox()
        Me._pcb_00010 = New System.Windows.Forms.PictureBox()
        Me._pcb_00005 = New System.Windows.Forms.PictureBox()
        Me._lblCoinState = New System.Windows.Forms.Label()
        Me._pcb_00002 = New System.Windows.Forms.PictureBox()
        Me._grbBANCONOTE = New System.Windows.Forms.GroupBox()
        Me._lblBanconota_5Level = New System.Windows.Forms.Label()
        Me._lblBanconota_5QTA = New System.Windows.Forms.Label()
        Me._pcbBanconota_5 = New System.Windows.Forms.PictureBox()
        Me._lblBanconota_4Level = New System.Windows.Forms.Label()
        Me._lblBanconota_4QTA = New System.Windows.Forms.Label()
        Me._pcbBanconota_4 = New System.Windows.Forms.PictureBox()
        Me._lblBanconota_3Level = New System.Windows.Forms.Label()
        Me._lblBanconota_3QTA = New System.Windows.Forms.Label()
        Me._pcbBanconota_3 = New System.Windows.Forms.PictureBox()
        Me._lblNoteTotale = New System.Windows.Forms.Label()
        Me._lblNoteTotaleDESC = New System.Windows.Forms.Label()
        Me._lblNoteSubTot = New System.Windows.Forms.Label()
        Me._lblBanconota_2Level = New System.Windows.Forms.Label()
        Me._lblBanconota_1Level = New System.Windows.Forms.Label()
        Me._lblBanconota_2QTA = New System.Windows.Forms.Label()
        Me._lblBanconota_1QTA = New System.Windows.Forms.Label()
        Me._pcbBanconota_2 = New System.Windows.Forms.PictureBox()
        Me._pcbBanconota_1 = New System.Windows.Forms.PictureBox()
        Me._lblNoteStacker = New System.Windows.Forms.Label()
        Me._lblNoteStackerDESC = New System.Windows.Forms.Label()
        Me._lblNoteState = New System.Windows.Forms.Label()
        Me._btnCMD_55 = New System.Windows.Forms.Button()
        Me._btnCMD_51 = New System.Windows.Forms.Button()
        Me._btnCMD_50 = New System.Windows.Forms.Button()
        Me._btnCMD_41 = New System.Windows.Forms.Button()
        Me._btnCMD_40 = New System.Windows.Forms.Button()
        Me._btnCMD_31 = New System.Windows.Forms.Button()
        Me._btnCMD_30 = New System.Windows.Forms.Button()
        Me._cmbTaglio = New System.Windows.Forms.ComboBox()
        Me._btnCMD_12 = New System.Windows.Forms.Button()
        Me._txtPrelievoPendente = New System.Windows.Forms.TextBox()
        Me._btnCMD_11 = New System.Windows.Forms.Button()
        Me._btnCMD_10 = New System.Windows.Forms.Button()
        Me._btnCMD_05 = New System.Windows.Forms.Button()
        Me._rdbRestituisci = New System.Windows.Forms.RadioButton()
        Me._rdbAccettaPagamentoParziale = New System.Windows.Forms.RadioButton()
        Me._btnCMD_03 = New System.Windows.Forms.Button()
        Me._txtPagamentoPendente = New System.Windows.Forms.TextBox()
        Me._btnCMD_02 = New System.Windows.Forms.Button()
        Me._btnCMD_01 = New System.Windows.Forms.Button()
        Me._btnCMD_20 = New System.Windows.Forms.Button()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me._rtbTEST = New System.Windows.Forms.RichTextBox()
        Me._pcb_50000 = New System.Windows.Forms.PictureBox()
        Me._pcb_20000 = New System.Windows.Forms.PictureBox()
        Me._pcb_10000 = New System.Windows.Forms.PictureBox()
        Me._pcb_05000 = New System.Windows.Forms.PictureBox()
        Me._pcb_01000 = New System.Windows.Forms.PictureBox()
        Me._pcb_00500 = New System.Windows.Forms.PictureBox()
        Me._pcb_02000 = New System.Windows.Forms.PictureBox()
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbMONETE.SuspendLayout()
        CType(Me._pcb_00200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00002, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbBANCONOTE.SuspendLayout()
        CType(Me._pcbBanconota_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbBanconota_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbBanconota_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbBanconota_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbBanconota_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_50000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_20000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_10000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_05000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_01000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_00500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_02000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(771, 675)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 42
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_pcbLogo
        '
        Me._pcbLogo.BackColor = System.Drawing.Color.Silver
        Me._pcbLogo.BackgroundImage = CType(resources.GetObject("_pcbLogo.BackgroundImage"), System.Drawing.Image)
        Me._pcbLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbLogo.Location = New System.Drawing.Point(12, 12)
        Me._pcbLogo.Name = "_pcbLogo"
        Me._pcbLogo.Size = New System.Drawing.Size(237, 74)
        Me._pcbLogo.TabIndex = 11
        Me._pcbLogo.TabStop = False
        '
        '_lblEuro2
        '
        Me._lblEuro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro2.ForeColor = System.Drawing.Color.Black
        Me._lblEuro2.Location = New System.Drawing.Point(644, 46)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro2.TabIndex = 5
        Me._lblEuro2.Text = "€"
        Me._lblEuro2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tmrCONTROLLER
        '
        Me._tmrCONTROLLER.Enabled = True
        '
        '_lblDepositoDESC
        '
        Me._lblDepositoDESC.BackColor = System.Drawing.Color.Silver
        Me._lblDepositoDESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDepositoDESC.ForeColor = System.Drawing.Color.Black
        Me._lblDepositoDESC.Location = New System.Drawing.Point(489, 18)
        Me._lblDepositoDESC.Name = "_lblDepositoDESC"
        Me._lblDepositoDESC.Size = New System.Drawing.Size(140, 20)
        Me._lblDepositoDESC.TabIndex = 3
        Me._lblDepositoDESC.Text = "DEPOSITO"
        Me._lblDepositoDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDEPOSITO
        '
        Me._lblDEPOSITO.BackColor = System.Drawing.Color.Blue
        Me._lblDEPOSITO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDEPOSITO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDEPOSITO.ForeColor = System.Drawing.Color.White
        Me._lblDEPOSITO.Location = New System.Drawing.Point(478, 46)
        Me._lblDEPOSITO.Name = "_lblDEPOSITO"
        Me._lblDEPOSITO.Size = New System.Drawing.Size(160, 40)
        Me._lblDEPOSITO.TabIndex = 4
        Me._lblDEPOSITO.Text = "0,00"
        Me._lblDEPOSITO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTOTALESCONTRINODesc
        '
        Me._lblTOTALESCONTRINODesc.BackColor = System.Drawing.Color.Silver
        Me._lblTOTALESCONTRINODesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALESCONTRINODesc.ForeColor = System.Drawing.Color.Black
        Me._lblTOTALESCONTRINODesc.Location = New System.Drawing.Point(277, 18)
        Me._lblTOTALESCONTRINODesc.Name = "_lblTOTALESCONTRINODesc"
        Me._lblTOTALESCONTRINODesc.Size = New System.Drawing.Size(140, 20)
        Me._lblTOTALESCONTRINODesc.TabIndex = 0
        Me._lblTOTALESCONTRINODesc.Text = "TOTALE"
        Me._lblTOTALESCONTRINODesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTOTALESCONTRINO
        '
        Me._lblTOTALESCONTRINO.BackColor = System.Drawing.Color.Blue
        Me._lblTOTALESCONTRINO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTOTALESCONTRINO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALESCONTRINO.ForeColor = System.Drawing.Color.White
        Me._lblTOTALESCONTRINO.Location = New System.Drawing.Point(266, 46)
        Me._lblTOTALESCONTRINO.Name = "_lblTOTALESCONTRINO"
        Me._lblTOTALESCONTRINO.Size = New System.Drawing.Size(160, 40)
        Me._lblTOTALESCONTRINO.TabIndex = 1
        Me._lblTOTALESCONTRINO.Text = "0,00"
        Me._lblTOTALESCONTRINO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro1
        '
        Me._lblEuro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro1.ForeColor = System.Drawing.Color.Black
        Me._lblEuro1.Location = New System.Drawing.Point(432, 46)
        Me._lblEuro1.Name = "_lblEuro1"
        Me._lblEuro1.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro1.TabIndex = 2
        Me._lblEuro1.Text = "€"
        Me._lblEuro1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCAMBIODesc
        '
        Me._lblCAMBIODesc.BackColor = System.Drawing.Color.Silver
        Me._lblCAMBIODesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCAMBIODesc.ForeColor = System.Drawing.Color.Black
        Me._lblCAMBIODesc.Location = New System.Drawing.Point(701, 18)
        Me._lblCAMBIODesc.Name = "_lblCAMBIODesc"
        Me._lblCAMBIODesc.Size = New System.Drawing.Size(140, 20)
        Me._lblCAMBIODesc.TabIndex = 6
        Me._lblCAMBIODesc.Text = "DIFFERENZA"
        Me._lblCAMBIODesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCAMBIO
        '
        Me._lblCAMBIO.BackColor = System.Drawing.Color.Blue
        Me._lblCAMBIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCAMBIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCAMBIO.ForeColor = System.Drawing.Color.White
        Me._lblCAMBIO.Location = New System.Drawing.Point(690, 46)
        Me._lblCAMBIO.Name = "_lblCAMBIO"
        Me._lblCAMBIO.Size = New System.Drawing.Size(160, 40)
        Me._lblCAMBIO.TabIndex = 7
        Me._lblCAMBIO.Text = "0,00"
        Me._lblCAMBIO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro3
        '
        Me._lblEuro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro3.ForeColor = System.Drawing.Color.Black
        Me._lblEuro3.Location = New System.Drawing.Point(856, 46)
        Me._lblEuro3.Name = "_lblEuro3"
        Me._lblEuro3.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro3.TabIndex = 8
        Me._lblEuro3.Text = "€"
        Me._lblEuro3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_dtpAL
        '
        Me._dtpAL.Location = New System.Drawing.Point(360, 813)
        Me._dtpAL.Name = "_dtpAL"
        Me._dtpAL.Size = New System.Drawing.Size(200, 20)
        Me._dtpAL.TabIndex = 41
        '
        '_dtpDAL
        '
        Me._dtpDAL.Location = New System.Drawing.Point(154, 813)
        Me._dtpDAL.Name = "_dtpDAL"
        Me._dtpDAL.Size = New System.Drawing.Size(200, 20)
        Me._dtpDAL.TabIndex = 40
        '
        '_btnCMD_72
        '
        Me._btnCMD_72.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_72.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_72.Location = New System.Drawing.Point(429, 769)
        Me._btnCMD_72.Name = "_btnCMD_72"
        Me._btnCMD_72.Size = New System.Drawing.Size(140, 38)
        Me._btnCMD_72.TabIndex = 39
        Me._btnCMD_72.Text = "LISTA APERTURE"
        Me._btnCMD_72.UseVisualStyleBackColor = False
        '
        '_btnCMD_71
        '
        Me._btnCMD_71.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_71.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_71.Location = New System.Drawing.Point(283, 769)
        Me._btnCMD_71.Name = "_btnCMD_71"
        Me._btnCMD_71.Size = New System.Drawing.Size(140, 38)
        Me._btnCMD_71.TabIndex = 38
        Me._btnCMD_71.Text = "LISTA PAGAMENTI"
        Me._btnCMD_71.UseVisualStyleBackColor = False
        '
        '_btnCMD_70
        '
        Me._btnCMD_70.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_70.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_70.Location = New System.Drawing.Point(137, 769)
        Me._btnCMD_70.Name = "_btnCMD_70"
        Me._btnCMD_70.Size = New System.Drawing.Size(140, 38)
        Me._btnCMD_70.TabIndex = 37
        Me._btnCMD_70.Text = "LISTA PRELIEVI"
        Me._btnCMD_70.UseVisualStyleBackColor = False
        '
        '_btnCMD_65
        '
        Me._btnCMD_65.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_65.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_65.Location = New System.Drawing.Point(575, 276)
        Me._btnCMD_65.Name = "_btnCMD_65"
        Me._btnCMD_65.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_65.TabIndex = 22
        Me._btnCMD_65.Text = "RIMBORSO PAGAMENTO"
        Me._btnCMD_65.UseVisualStyleBackColor = False
        Me._btnCMD_65.Visible = False
        '
        '_btnCMD_60
        '
        Me._btnCMD_60.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_60.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_60.Location = New System.Drawing.Point(736, 559)
        Me._btnCMD_60.Name = "_btnCMD_60"
        Me._btnCMD_60.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_60.TabIndex = 36
        Me._btnCMD_60.Text = "CHIUSURA CASSA"
        Me._btnCMD_60.UseVisualStyleBackColor = False
        '
        '_lblGRANTotale
        '
        Me._lblGRANTotale.BackColor = System.Drawing.Color.White
        Me._lblGRANTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGRANTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGRANTotale.ForeColor = System.Drawing.Color.Black
        Me._lblGRANTotale.Location = New System.Drawing.Point(583, 642)
        Me._lblGRANTotale.Name = "_lblGRANTotale"
        Me._lblGRANTotale.Size = New System.Drawing.Size(146, 23)
        Me._lblGRANTotale.TabIndex = 14
        Me._lblGRANTotale.Text = "9999,99"
        Me._lblGRANTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblGRANTotaleDESC
        '
        Me._lblGRANTotaleDESC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGRANTotaleDESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGRANTotaleDESC.ForeColor = System.Drawing.Color.Black
        Me._lblGRANTotaleDESC.Location = New System.Drawing.Point(583, 616)
        Me._lblGRANTotaleDESC.Name = "_lblGRANTotaleDESC"
        Me._lblGRANTotaleDESC.Size = New System.Drawing.Size(146, 23)
        Me._lblGRANTotaleDESC.TabIndex = 13
        Me._lblGRANTotaleDESC.Text = "GRANTOTALE"
        Me._lblGRANTotaleDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_grbMONETE
        '
        Me._grbMONETE.Controls.Add(Me._lblCoinTotale)
        Me._grbMONETE.Controls.Add(Me._lblCoinTotaleDESC)
        Me._grbMONETE.Controls.Add(Me._lblCoinStacker)
        Me._grbMONETE.Controls.Add(Me._lblCoinStackerDESC)
        Me._grbMONETE.Controls.Add(Me._lblCoinSubTot)
        Me._grbMONETE.Controls.Add(Me._lbl200Level)
        Me._grbMONETE.Controls.Add(Me._lbl100Level)
        Me._grbMONETE.Controls.Add(Me._lbl050Level)
        Me._grbMONETE.Controls.Add(Me._lbl020Level)
        Me._grbMONETE.Controls.Add(Me._lbl010Level)
        Me._grbMONETE.Controls.Add(Me._lbl005Level)
        Me._grbMONETE.Controls.Add(Me._lbl002Level)
        Me._grbMONETE.Controls.Add(Me._lbl001Level)
        Me._grbMONETE.Controls.Add(Me._lbl200QTA)
        Me._grbMONETE.Controls.Add(Me._lbl100QTA)
        Me._grbMONETE.Controls.Add(Me._lbl050QTA)
        Me._grbMONETE.Controls.Add(Me._lbl020QTA)
        Me._grbMONETE.Controls.Add(Me._lbl010QTA)
        Me._grbMONETE.Controls.Add(Me._lbl005QTA)
        Me._grbMONETE.Controls.Add(Me._lbl002QTA)
        Me._grbMONETE.Controls.Add(Me._lbl001QTA)
        Me._grbMONETE.Controls.Add(Me._pcb_00200)
        Me._grbMONETE.Controls.Add(Me._pcb_00100)
        Me._grbMONETE.Controls.Add(Me._pcb_00050)
        Me._grbMONETE.Controls.Add(Me._pcb_00020)
        Me._grbMONETE.Controls.Add(Me._pcb_00001)
        Me._grbMONETE.Controls.Add(Me._pcb_00010)
        Me._grbMONETE.Controls.Add(Me._pcb_00005)
        Me._grbMONETE.Controls.Add(Me._lblCoinState)
        Me._grbMONETE.Controls.Add(Me._pcb_00002)
        Me._grbMONETE.ForeColor = System.Drawing.Color.Black
        Me._grbMONETE.Location = New System.Drawing.Point(5, 349)
        Me._grbMONETE.Name = "_grbMONETE"
        Me._grbMONETE.Size = New System.Drawing.Size(553, 220)
        Me._grbMONETE.TabIndex = 10
        Me._grbMONETE.TabStop = False
        Me._grbMONETE.Text = "   RICICLATORE MONETE   "
        '
        '_lblCoinTotale
        '
        Me._lblCoinTotale.BackColor = System.Drawing.Color.White
        Me._lblCoinTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinTotale.Location = New System.Drawing.Point(431, 153)
        Me._lblCoinTotale.Name = "_lblCoinTotale"
        Me._lblCoinTotale.Size = New System.Drawing.Size(100, 23)
        Me._lblCoinTotale.TabIndex = 20
        Me._lblCoinTotale.Text = "9999,99"
        Me._lblCoinTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblCoinTotaleDESC
        '
        Me._lblCoinTotaleDESC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinTotaleDESC.Location = New System.Drawing.Point(279, 153)
        Me._lblCoinTotaleDESC.Name = "_lblCoinTotaleDESC"
        Me._lblCoinTotaleDESC.Size = New System.Drawing.Size(146, 23)
        Me._lblCoinTotaleDESC.TabIndex = 18
        Me._lblCoinTotaleDESC.Text = "TOTALE"
        Me._lblCoinTotaleDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCoinStacker
        '
        Me._lblCoinStacker.BackColor = System.Drawing.Color.White
        Me._lblCoinStacker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinStacker.Location = New System.Drawing.Point(431, 125)
        Me._lblCoinStacker.Name = "_lblCoinStacker"
        Me._lblCoinStacker.Size = New System.Drawing.Size(100, 23)
        Me._lblCoinStacker.TabIndex = 19
        Me._lblCoinStacker.Text = "9999,99"
        Me._lblCoinStacker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblCoinStackerDESC
        '
        Me._lblCoinStackerDESC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinStackerDESC.Location = New System.Drawing.Point(279, 125)
        Me._lblCoinStackerDESC.Name = "_lblCoinStackerDESC"
        Me._lblCoinStackerDESC.Size = New System.Drawing.Size(146, 23)
        Me._lblCoinStackerDESC.TabIndex = 17
        Me._lblCoinStackerDESC.Text = "STACKER"
        Me._lblCoinStackerDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCoinSubTot
        '
        Me._lblCoinSubTot.BackColor = System.Drawing.Color.White
        Me._lblCoinSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinSubTot.Location = New System.Drawing.Point(431, 79)
        Me._lblCoinSubTot.Name = "_lblCoinSubTot"
        Me._lblCoinSubTot.Size = New System.Drawing.Size(100, 23)
        Me._lblCoinSubTot.TabIndex = 16
        Me._lblCoinSubTot.Text = "9999,99"
        Me._lblCoinSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lbl200Level
        '
        Me._lbl200Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl200Level.Location = New System.Drawing.Point(380, 105)
        Me._lbl200Level.Name = "_lbl200Level"
        Me._lbl200Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl200Level.TabIndex = 15
        Me._lbl200Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl100Level
        '
        Me._lbl100Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl100Level.Location = New System.Drawing.Point(329, 105)
        Me._lbl100Level.Name = "_lbl100Level"
        Me._lbl100Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl100Level.TabIndex = 13
        Me._lbl100Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl050Level
        '
        Me._lbl050Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl050Level.Location = New System.Drawing.Point(278, 105)
        Me._lbl050Level.Name = "_lbl050Level"
        Me._lbl050Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl050Level.TabIndex = 11
        Me._lbl050Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl020Level
        '
        Me._lbl020Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl020Level.Location = New System.Drawing.Point(227, 105)
        Me._lbl020Level.Name = "_lbl020Level"
        Me._lbl020Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl020Level.TabIndex = 9
        Me._lbl020Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl010Level
        '
        Me._lbl010Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl010Level.Location = New System.Drawing.Point(176, 105)
        Me._lbl010Level.Name = "_lbl010Level"
        Me._lbl010Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl010Level.TabIndex = 7
        Me._lbl010Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl005Level
        '
        Me._lbl005Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl005Level.Location = New System.Drawing.Point(125, 105)
        Me._lbl005Level.Name = "_lbl005Level"
        Me._lbl005Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl005Level.TabIndex = 5
        Me._lbl005Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl002Level
        '
        Me._lbl002Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl002Level.Location = New System.Drawing.Point(74, 105)
        Me._lbl002Level.Name = "_lbl002Level"
        Me._lbl002Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl002Level.TabIndex = 3
        Me._lbl002Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl001Level
        '
        Me._lbl001Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl001Level.Location = New System.Drawing.Point(23, 105)
        Me._lbl001Level.Name = "_lbl001Level"
        Me._lbl001Level.Size = New System.Drawing.Size(45, 10)
        Me._lbl001Level.TabIndex = 1
        Me._lbl001Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl200QTA
        '
        Me._lbl200QTA.BackColor = System.Drawing.Color.White
        Me._lbl200QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl200QTA.Location = New System.Drawing.Point(380, 79)
        Me._lbl200QTA.Name = "_lbl200QTA"
        Me._lbl200QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl200QTA.TabIndex = 14
        Me._lbl200QTA.Text = "9999"
        Me._lbl200QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl100QTA
        '
        Me._lbl100QTA.BackColor = System.Drawing.Color.White
        Me._lbl100QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl100QTA.Location = New System.Drawing.Point(329, 79)
        Me._lbl100QTA.Name = "_lbl100QTA"
        Me._lbl100QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl100QTA.TabIndex = 12
        Me._lbl100QTA.Text = "9999"
        Me._lbl100QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl050QTA
        '
        Me._lbl050QTA.BackColor = System.Drawing.Color.White
        Me._lbl050QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl050QTA.Location = New System.Drawing.Point(278, 79)
        Me._lbl050QTA.Name = "_lbl050QTA"
        Me._lbl050QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl050QTA.TabIndex = 10
        Me._lbl050QTA.Text = "9999"
        Me._lbl050QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl020QTA
        '
        Me._lbl020QTA.BackColor = System.Drawing.Color.White
        Me._lbl020QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl020QTA.Location = New System.Drawing.Point(227, 79)
        Me._lbl020QTA.Name = "_lbl020QTA"
        Me._lbl020QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl020QTA.TabIndex = 8
        Me._lbl020QTA.Text = "9999"
        Me._lbl020QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl010QTA
        '
        Me._lbl010QTA.BackColor = System.Drawing.Color.White
        Me._lbl010QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl010QTA.Location = New System.Drawing.Point(176, 79)
        Me._lbl010QTA.Name = "_lbl010QTA"
        Me._lbl010QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl010QTA.TabIndex = 6
        Me._lbl010QTA.Text = "9999"
        Me._lbl010QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl005QTA
        '
        Me._lbl005QTA.BackColor = System.Drawing.Color.White
        Me._lbl005QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl005QTA.Location = New System.Drawing.Point(125, 79)
        Me._lbl005QTA.Name = "_lbl005QTA"
        Me._lbl005QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl005QTA.TabIndex = 4
        Me._lbl005QTA.Text = "9999"
        Me._lbl005QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl002QTA
        '
        Me._lbl002QTA.BackColor = System.Drawing.Color.White
        Me._lbl002QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl002QTA.Location = New System.Drawing.Point(74, 79)
        Me._lbl002QTA.Name = "_lbl002QTA"
        Me._lbl002QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl002QTA.TabIndex = 2
        Me._lbl002QTA.Text = "9999"
        Me._lbl002QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl001QTA
        '
        Me._lbl001QTA.BackColor = System.Drawing.Color.White
        Me._lbl001QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl001QTA.Location = New System.Drawing.Point(23, 79)
        Me._lbl001QTA.Name = "_lbl001QTA"
        Me._lbl001QTA.Size = New System.Drawing.Size(45, 23)
        Me._lbl001QTA.TabIndex = 0
        Me._lbl001QTA.Text = "9999"
        Me._lbl001QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pcb_00200
        '
        Me._pcb_00200.BackgroundImage = CType(resources.GetObject("_pcb_00200.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00200.Location = New System.Drawing.Point(380, 31)
        Me._pcb_00200.Name = "_pcb_00200"
        Me._pcb_00200.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00200.TabIndex = 128
        Me._pcb_00200.TabStop = False
        '
        '_pcb_00100
        '
        Me._pcb_00100.BackgroundImage = CType(resources.GetObject("_pcb_00100.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00100.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00100.Location = New System.Drawing.Point(329, 31)
        Me._pcb_00100.Name = "_pcb_00100"
        Me._pcb_00100.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00100.TabIndex = 127
        Me._pcb_00100.TabStop = False
        '
        '_pcb_00050
        '
        Me._pcb_00050.BackgroundImage = CType(resources.GetObject("_pcb_00050.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00050.Location = New System.Drawing.Point(278, 31)
        Me._pcb_00050.Name = "_pcb_00050"
        Me._pcb_00050.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00050.TabIndex = 126
        Me._pcb_00050.TabStop = False
        '
        '_pcb_00020
        '
        Me._pcb_00020.BackgroundImage = CType(resources.GetObject("_pcb_00020.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00020.Location = New System.Drawing.Point(227, 31)
        Me._pcb_00020.Name = "_pcb_00020"
        Me._pcb_00020.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00020.TabIndex = 125
        Me._pcb_00020.TabStop = False
        '
        '_pcb_00001
        '
        Me._pcb_00001.BackgroundImage = CType(resources.GetObject("_pcb_00001.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00001.Location = New System.Drawing.Point(23, 31)
        Me._pcb_00001.Name = "_pcb_00001"
        Me._pcb_00001.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00001.TabIndex = 121
        Me._pcb_00001.TabStop = False
        '
        '_pcb_00010
        '
        Me._pcb_00010.BackgroundImage = CType(resources.GetObject("_pcb_00010.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00010.Location = New System.Drawing.Point(176, 31)
        Me._pcb_00010.Name = "_pcb_00010"
        Me._pcb_00010.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00010.TabIndex = 124
        Me._pcb_00010.TabStop = False
        '
        '_pcb_00005
        '
        Me._pcb_00005.BackgroundImage = CType(resources.GetObject("_pcb_00005.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00005.Location = New System.Drawing.Point(125, 31)
        Me._pcb_00005.Name = "_pcb_00005"
        Me._pcb_00005.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00005.TabIndex = 123
        Me._pcb_00005.TabStop = False
        '
        '_lblCoinState
        '
        Me._lblCoinState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCoinState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCoinState.Location = New System.Drawing.Point(22, 182)
        Me._lblCoinState.Name = "_lblCoinState"
        Me._lblCoinState.Size = New System.Drawing.Size(509, 23)
        Me._lblCoinState.TabIndex = 21
        Me._lblCoinState.Text = "Stato hopper"
        Me._lblCoinState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_pcb_00002
        '
        Me._pcb_00002.BackgroundImage = CType(resources.GetObject("_pcb_00002.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00002.Location = New System.Drawing.Point(74, 31)
        Me._pcb_00002.Name = "_pcb_00002"
        Me._pcb_00002.Size = New System.Drawing.Size(45, 45)
        Me._pcb_00002.TabIndex = 122
        Me._pcb_00002.TabStop = False
        '
        '_grbBANCONOTE
        '
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_5Level)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_5QTA)
        Me._grbBANCONOTE.Controls.Add(Me._pcbBanconota_5)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_4Level)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_4QTA)
        Me._grbBANCONOTE.Controls.Add(Me._pcbBanconota_4)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_3Level)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_3QTA)
        Me._grbBANCONOTE.Controls.Add(Me._pcbBanconota_3)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteTotale)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteTotaleDESC)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteSubTot)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_2Level)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_1Level)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_2QTA)
        Me._grbBANCONOTE.Controls.Add(Me._lblBanconota_1QTA)
        Me._grbBANCONOTE.Controls.Add(Me._pcbBanconota_2)
        Me._grbBANCONOTE.Controls.Add(Me._pcbBanconota_1)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteStacker)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteStackerDESC)
        Me._grbBANCONOTE.Controls.Add(Me._lblNoteState)
        Me._grbBANCONOTE.ForeColor = System.Drawing.Color.Black
        Me._grbBANCONOTE.Location = New System.Drawing.Point(5, 93)
        Me._grbBANCONOTE.Name = "_grbBANCONOTE"
        Me._grbBANCONOTE.Size = New System.Drawing.Size(553, 250)
        Me._grbBANCONOTE.TabIndex = 9
        Me._grbBANCONOTE.TabStop = False
        Me._grbBANCONOTE.Text = "   RICICLATORE BANCONOTE   "
        '
        '_lblBanconota_5Level
        '
        Me._lblBanconota_5Level.BackColor = System.Drawing.Color.Silver
        Me._lblBanconota_5Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_5Level.Location = New System.Drawing.Point(431, 108)
        Me._lblBanconota_5Level.Name = "_lblBanconota_5Level"
        Me._lblBanconota_5Level.Size = New System.Drawing.Size(95, 10)
        Me._lblBanconota_5Level.TabIndex = 125
        Me._lblBanconota_5Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_5Level.Visible = False
        '
        '_lblBanconota_5QTA
        '
        Me._lblBanconota_5QTA.BackColor = System.Drawing.Color.White
        Me._lblBanconota_5QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_5QTA.Location = New System.Drawing.Point(431, 81)
        Me._lblBanconota_5QTA.Name = "_lblBanconota_5QTA"
        Me._lblBanconota_5QTA.Size = New System.Drawing.Size(95, 23)
        Me._lblBanconota_5QTA.TabIndex = 124
        Me._lblBanconota_5QTA.Text = "0"
        Me._lblBanconota_5QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_5QTA.Visible = False
        '
        '_pcbBanconota_5
        '
        Me._pcbBanconota_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBanconota_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbBanconota_5.Location = New System.Drawing.Point(431, 31)
        Me._pcbBanconota_5.Name = "_pcbBanconota_5"
        Me._pcbBanconota_5.Size = New System.Drawing.Size(96, 45)
        Me._pcbBanconota_5.TabIndex = 126
        Me._pcbBanconota_5.TabStop = False
        Me._pcbBanconota_5.Visible = False
        '
        '_lblBanconota_4Level
        '
        Me._lblBanconota_4Level.BackColor = System.Drawing.Color.Silver
        Me._lblBanconota_4Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_4Level.Location = New System.Drawing.Point(329, 108)
        Me._lblBanconota_4Level.Name = "_lblBanconota_4Level"
        Me._lblBanconota_4Level.Size = New System.Drawing.Size(95, 10)
        Me._lblBanconota_4Level.TabIndex = 122
        Me._lblBanconota_4Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_4Level.Visible = False
        '
        '_lblBanconota_4QTA
        '
        Me._lblBanconota_4QTA.BackColor = System.Drawing.Color.White
        Me._lblBanconota_4QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_4QTA.Location = New System.Drawing.Point(329, 81)
        Me._lblBanconota_4QTA.Name = "_lblBanconota_4QTA"
        Me._lblBanconota_4QTA.Size = New System.Drawing.Size(95, 23)
        Me._lblBanconota_4QTA.TabIndex = 121
        Me._lblBanconota_4QTA.Text = "0"
        Me._lblBanconota_4QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_4QTA.Visible = False
        '
        '_pcbBanconota_4
        '
        Me._pcbBanconota_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBanconota_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbBanconota_4.Location = New System.Drawing.Point(329, 31)
        Me._pcbBanconota_4.Name = "_pcbBanconota_4"
        Me._pcbBanconota_4.Size = New System.Drawing.Size(96, 45)
        Me._pcbBanconota_4.TabIndex = 123
        Me._pcbBanconota_4.TabStop = False
        Me._pcbBanconota_4.Visible = False
        '
        '_lblBanconota_3Level
        '
        Me._lblBanconota_3Level.BackColor = System.Drawing.Color.Silver
        Me._lblBanconota_3Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_3Level.Location = New System.Drawing.Point(227, 108)
        Me._lblBanconota_3Level.Name = "_lblBanconota_3Level"
        Me._lblBanconota_3Level.Size = New System.Drawing.Size(95, 10)
        Me._lblBanconota_3Level.TabIndex = 119
        Me._lblBanconota_3Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_3Level.Visible = False
        '
        '_lblBanconota_3QTA
        '
        Me._lblBanconota_3QTA.BackColor = System.Drawing.Color.White
        Me._lblBanconota_3QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_3QTA.Location = New System.Drawing.Point(227, 81)
        Me._lblBanconota_3QTA.Name = "_lblBanconota_3QTA"
        Me._lblBanconota_3QTA.Size = New System.Drawing.Size(95, 23)
        Me._lblBanconota_3QTA.TabIndex = 118
        Me._lblBanconota_3QTA.Text = "0"
        Me._lblBanconota_3QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblBanconota_3QTA.Visible = False
        '
        '_pcbBanconota_3
        '
        Me._pcbBanconota_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBanconota_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbBanconota_3.Location = New System.Drawing.Point(227, 31)
        Me._pcbBanconota_3.Name = "_pcbBanconota_3"
        Me._pcbBanconota_3.Size = New System.Drawing.Size(96, 45)
        Me._pcbBanconota_3.TabIndex = 120
        Me._pcbBanconota_3.TabStop = False
        Me._pcbBanconota_3.Visible = False
        '
        '_lblNoteTotale
        '
        Me._lblNoteTotale.BackColor = System.Drawing.Color.White
        Me._lblNoteTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteTotale.Location = New System.Drawing.Point(428, 182)
        Me._lblNoteTotale.Name = "_lblNoteTotale"
        Me._lblNoteTotale.Size = New System.Drawing.Size(100, 23)
        Me._lblNoteTotale.TabIndex = 8
        Me._lblNoteTotale.Text = "9999,99"
        Me._lblNoteTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblNoteTotaleDESC
        '
        Me._lblNoteTotaleDESC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteTotaleDESC.Location = New System.Drawing.Point(276, 182)
        Me._lblNoteTotaleDESC.Name = "_lblNoteTotaleDESC"
        Me._lblNoteTotaleDESC.Size = New System.Drawing.Size(146, 23)
        Me._lblNoteTotaleDESC.TabIndex = 6
        Me._lblNoteTotaleDESC.Text = "TOTALE"
        Me._lblNoteTotaleDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNoteSubTot
        '
        Me._lblNoteSubTot.BackColor = System.Drawing.Color.White
        Me._lblNoteSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteSubTot.Location = New System.Drawing.Point(428, 126)
        Me._lblNoteSubTot.Name = "_lblNoteSubTot"
        Me._lblNoteSubTot.Size = New System.Drawing.Size(100, 23)
        Me._lblNoteSubTot.TabIndex = 4
        Me._lblNoteSubTot.Text = "9999,99"
        Me._lblNoteSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblBanconota_2Level
        '
        Me._lblBanconota_2Level.BackColor = System.Drawing.Color.Silver
        Me._lblBanconota_2Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_2Level.Location = New System.Drawing.Point(125, 108)
        Me._lblBanconota_2Level.Name = "_lblBanconota_2Level"
        Me._lblBanconota_2Level.Size = New System.Drawing.Size(95, 10)
        Me._lblBanconota_2Level.TabIndex = 3
        Me._lblBanconota_2Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblBanconota_1Level
        '
        Me._lblBanconota_1Level.BackColor = System.Drawing.Color.Silver
        Me._lblBanconota_1Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_1Level.Location = New System.Drawing.Point(22, 107)
        Me._lblBanconota_1Level.Name = "_lblBanconota_1Level"
        Me._lblBanconota_1Level.Size = New System.Drawing.Size(96, 10)
        Me._lblBanconota_1Level.TabIndex = 1
        Me._lblBanconota_1Level.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblBanconota_2QTA
        '
        Me._lblBanconota_2QTA.BackColor = System.Drawing.Color.White
        Me._lblBanconota_2QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_2QTA.Location = New System.Drawing.Point(125, 81)
        Me._lblBanconota_2QTA.Name = "_lblBanconota_2QTA"
        Me._lblBanconota_2QTA.Size = New System.Drawing.Size(95, 23)
        Me._lblBanconota_2QTA.TabIndex = 2
        Me._lblBanconota_2QTA.Text = "9999"
        Me._lblBanconota_2QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblBanconota_1QTA
        '
        Me._lblBanconota_1QTA.BackColor = System.Drawing.Color.White
        Me._lblBanconota_1QTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBanconota_1QTA.Location = New System.Drawing.Point(22, 80)
        Me._lblBanconota_1QTA.Name = "_lblBanconota_1QTA"
        Me._lblBanconota_1QTA.Size = New System.Drawing.Size(96, 23)
        Me._lblBanconota_1QTA.TabIndex = 0
        Me._lblBanconota_1QTA.Text = "9999"
        Me._lblBanconota_1QTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pcbBanconota_2
        '
        Me._pcbBanconota_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBanconota_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbBanconota_2.Location = New System.Drawing.Point(125, 31)
        Me._pcbBanconota_2.Name = "_pcbBanconota_2"
        Me._pcbBanconota_2.Size = New System.Drawing.Size(96, 45)
        Me._pcbBanconota_2.TabIndex = 117
        Me._pcbBanconota_2.TabStop = False
        '
        '_pcbBanconota_1
        '
        Me._pcbBanconota_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBanconota_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbBanconota_1.Location = New System.Drawing.Point(23, 31)
        Me._pcbBanconota_1.Name = "_pcbBanconota_1"
        Me._pcbBanconota_1.Size = New System.Drawing.Size(96, 45)
        Me._pcbBanconota_1.TabIndex = 115
        Me._pcbBanconota_1.TabStop = False
        '
        '_lblNoteStacker
        '
        Me._lblNoteStacker.BackColor = System.Drawing.Color.White
        Me._lblNoteStacker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteStacker.Location = New System.Drawing.Point(428, 154)
        Me._lblNoteStacker.Name = "_lblNoteStacker"
        Me._lblNoteStacker.Size = New System.Drawing.Size(100, 23)
        Me._lblNoteStacker.TabIndex = 7
        Me._lblNoteStacker.Text = "9999,99"
        Me._lblNoteStacker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblNoteStackerDESC
        '
        Me._lblNoteStackerDESC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteStackerDESC.Location = New System.Drawing.Point(276, 154)
        Me._lblNoteStackerDESC.Name = "_lblNoteStackerDESC"
        Me._lblNoteStackerDESC.Size = New System.Drawing.Size(146, 23)
        Me._lblNoteStackerDESC.TabIndex = 5
        Me._lblNoteStackerDESC.Text = "STACKER"
        Me._lblNoteStackerDESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNoteState
        '
        Me._lblNoteState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNoteState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNoteState.Location = New System.Drawing.Point(23, 211)
        Me._lblNoteState.Name = "_lblNoteState"
        Me._lblNoteState.Size = New System.Drawing.Size(505, 23)
        Me._lblNoteState.TabIndex = 9
        Me._lblNoteState.Text = "Stato riciclatore"
        Me._lblNoteState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnCMD_55
        '
        Me._btnCMD_55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_55.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_55.Location = New System.Drawing.Point(575, 559)
        Me._btnCMD_55.Name = "_btnCMD_55"
        Me._btnCMD_55.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_55.TabIndex = 35
        Me._btnCMD_55.Text = "APRI PORTA IMMEDIATO"
        Me._btnCMD_55.UseVisualStyleBackColor = False
        '
        '_btnCMD_51
        '
        Me._btnCMD_51.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_51.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_51.Location = New System.Drawing.Point(735, 515)
        Me._btnCMD_51.Name = "_btnCMD_51"
        Me._btnCMD_51.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_51.TabIndex = 34
        Me._btnCMD_51.Text = "SVUOTA COMPLETO RICICLATORE"
        Me._btnCMD_51.UseVisualStyleBackColor = False
        '
        '_btnCMD_50
        '
        Me._btnCMD_50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_50.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_50.Location = New System.Drawing.Point(575, 515)
        Me._btnCMD_50.Name = "_btnCMD_50"
        Me._btnCMD_50.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_50.TabIndex = 33
        Me._btnCMD_50.Text = "SVUOTA COMPLETO HOPPER"
        Me._btnCMD_50.UseVisualStyleBackColor = False
        '
        '_btnCMD_41
        '
        Me._btnCMD_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_41.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_41.Location = New System.Drawing.Point(835, 276)
        Me._btnCMD_41.Name = "_btnCMD_41"
        Me._btnCMD_41.Size = New System.Drawing.Size(60, 38)
        Me._btnCMD_41.TabIndex = 24
        Me._btnCMD_41.Text = "LOGOUT"
        Me._btnCMD_41.UseVisualStyleBackColor = False
        Me._btnCMD_41.Visible = False
        '
        '_btnCMD_40
        '
        Me._btnCMD_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_40.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_40.Location = New System.Drawing.Point(771, 276)
        Me._btnCMD_40.Name = "_btnCMD_40"
        Me._btnCMD_40.Size = New System.Drawing.Size(58, 38)
        Me._btnCMD_40.TabIndex = 23
        Me._btnCMD_40.Text = "LOGIN"
        Me._btnCMD_40.UseVisualStyleBackColor = False
        Me._btnCMD_40.Visible = False
        '
        '_btnCMD_31
        '
        Me._btnCMD_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_31.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_31.Location = New System.Drawing.Point(735, 471)
        Me._btnCMD_31.Name = "_btnCMD_31"
        Me._btnCMD_31.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_31.TabIndex = 32
        Me._btnCMD_31.Text = "FINE REFILL"
        Me._btnCMD_31.UseVisualStyleBackColor = False
        '
        '_btnCMD_30
        '
        Me._btnCMD_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._btnCMD_30.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_30.Location = New System.Drawing.Point(575, 471)
        Me._btnCMD_30.Name = "_btnCMD_30"
        Me._btnCMD_30.Size = New System.Drawing.Size(154, 38)
        Me._btnCMD_30.TabIndex = 31
        Me._btnCMD_30.Text = "INIZIO REFILL"
        Me._btnCMD_30.UseVisualStyleBackColor = False
        '
        '_cmbTaglio
        '
        Me._cmbTaglio.ForeColor = System.Drawing.Color.Black
        Me._cmbTaglio.FormattingEnabled = True
        Me._cmbTaglio.Items.AddRange(New Object() {"all", "monete", "banconota_500", "banconota_1000", "banconota_2000", "banconota_5000", "banconota_10000", "banconota_20000", "banconota_50000"})
        Me._cmbTaglio.Location = New System.Drawing.Point(770, 336)
        Me._cmbTaglio.Name = "_cmbTaglio"
        Me._cmbTaglio.Size = New System.Drawing.Size(108, 21)
        Me._cmbTaglio.TabIndex = 26
        Me._cmbTaglio.Text = "all"
        '
        '_btnCMD_12
        '
        Me._btnCMD_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_12.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_12.Location = New System.Drawing.Point(575, 414)
        Me._btnCMD_12.Name = "_btnCMD_12"
        Me._btnCMD_12.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_12.TabIndex = 29
        Me._btnCMD_12.Text = "FINE PRELIEVO"
        Me._btnCMD_12.UseVisualStyleBackColor = False
        Me._btnCMD_12.Visible = False
        '
        '_txtPrelievoPendente
        '
        Me._txtPrelievoPendente.ForeColor = System.Drawing.Color.Black
        Me._txtPrelievoPendente.Location = New System.Drawing.Point(771, 380)
        Me._txtPrelievoPendente.Name = "_txtPrelievoPendente"
        Me._txtPrelievoPendente.Size = New System.Drawing.Size(108, 20)
        Me._txtPrelievoPendente.TabIndex = 28
        Me._txtPrelievoPendente.Visible = False
        '
        '_btnCMD_11
        '
        Me._btnCMD_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_11.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_11.Location = New System.Drawing.Point(575, 370)
        Me._btnCMD_11.Name = "_btnCMD_11"
        Me._btnCMD_11.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_11.TabIndex = 27
        Me._btnCMD_11.Text = "POLLING ESITO PRELIEVO"
        Me._btnCMD_11.UseVisualStyleBackColor = False
        Me._btnCMD_11.Visible = False
        '
        '_btnCMD_10
        '
        Me._btnCMD_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_10.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_10.Location = New System.Drawing.Point(575, 326)
        Me._btnCMD_10.Name = "_btnCMD_10"
        Me._btnCMD_10.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_10.TabIndex = 25
        Me._btnCMD_10.Text = "RICHIESTA PRELIEVO"
        Me._btnCMD_10.UseVisualStyleBackColor = False
        '
        '_btnCMD_05
        '
        Me._btnCMD_05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_05.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_05.Location = New System.Drawing.Point(575, 232)
        Me._btnCMD_05.Name = "_btnCMD_05"
        Me._btnCMD_05.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_05.TabIndex = 21
        Me._btnCMD_05.Text = "LISTA PAGAMENTI PENDENTI"
        Me._btnCMD_05.UseVisualStyleBackColor = False
        Me._btnCMD_05.Visible = False
        '
        '_rdbRestituisci
        '
        Me._rdbRestituisci.AutoSize = True
        Me._rdbRestituisci.Checked = True
        Me._rdbRestituisci.ForeColor = System.Drawing.Color.Black
        Me._rdbRestituisci.Location = New System.Drawing.Point(771, 187)
        Me._rdbRestituisci.Name = "_rdbRestituisci"
        Me._rdbRestituisci.Size = New System.Drawing.Size(92, 17)
        Me._rdbRestituisci.TabIndex = 19
        Me._rdbRestituisci.TabStop = True
        Me._rdbRestituisci.Text = "RESTITUISCI"
        Me._rdbRestituisci.UseVisualStyleBackColor = True
        '
        '_rdbAccettaPagamentoParziale
        '
        Me._rdbAccettaPagamentoParziale.ForeColor = System.Drawing.Color.Black
        Me._rdbAccettaPagamentoParziale.Location = New System.Drawing.Point(771, 205)
        Me._rdbAccettaPagamentoParziale.Name = "_rdbAccettaPagamentoParziale"
        Me._rdbAccettaPagamentoParziale.Size = New System.Drawing.Size(150, 31)
        Me._rdbAccettaPagamentoParziale.TabIndex = 20
        Me._rdbAccettaPagamentoParziale.Text = "ACCETTA PAGAMENTO PARZIALE"
        Me._rdbAccettaPagamentoParziale.UseVisualStyleBackColor = True
        '
        '_btnCMD_03
        '
        Me._btnCMD_03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_03.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_03.Location = New System.Drawing.Point(575, 188)
        Me._btnCMD_03.Name = "_btnCMD_03"
        Me._btnCMD_03.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_03.TabIndex = 18
        Me._btnCMD_03.Text = "ANNULLA PAGAMENTO PENDENTE"
        Me._btnCMD_03.UseVisualStyleBackColor = False
        '
        '_txtPagamentoPendente
        '
        Me._txtPagamentoPendente.ForeColor = System.Drawing.Color.Black
        Me._txtPagamentoPendente.Location = New System.Drawing.Point(771, 154)
        Me._txtPagamentoPendente.Name = "_txtPagamentoPendente"
        Me._txtPagamentoPendente.Size = New System.Drawing.Size(108, 20)
        Me._txtPagamentoPendente.TabIndex = 17
        Me._txtPagamentoPendente.Visible = False
        '
        '_btnCMD_02
        '
        Me._btnCMD_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_02.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_02.Location = New System.Drawing.Point(575, 144)
        Me._btnCMD_02.Name = "_btnCMD_02"
        Me._btnCMD_02.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_02.TabIndex = 16
        Me._btnCMD_02.Text = "POLLING ESITO PAGAMENTO"
        Me._btnCMD_02.UseVisualStyleBackColor = False
        Me._btnCMD_02.Visible = False
        '
        '_btnCMD_01
        '
        Me._btnCMD_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_01.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_01.Location = New System.Drawing.Point(575, 100)
        Me._btnCMD_01.Name = "_btnCMD_01"
        Me._btnCMD_01.Size = New System.Drawing.Size(190, 38)
        Me._btnCMD_01.TabIndex = 15
        Me._btnCMD_01.Text = "RICHIESTA PAGAMENTO"
        Me._btnCMD_01.UseVisualStyleBackColor = False
        '
        '_btnCMD_20
        '
        Me._btnCMD_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCMD_20.ForeColor = System.Drawing.Color.Black
        Me._btnCMD_20.Location = New System.Drawing.Point(770, 414)
        Me._btnCMD_20.Name = "_btnCMD_20"
        Me._btnCMD_20.Size = New System.Drawing.Size(109, 38)
        Me._btnCMD_20.TabIndex = 30
        Me._btnCMD_20.Text = "STATO MACCHINA"
        Me._btnCMD_20.UseVisualStyleBackColor = False
        Me._btnCMD_20.Visible = False
        '
        '_lblStatus
        '
        Me._lblStatus.BackColor = System.Drawing.Color.Silver
        Me._lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblStatus.ForeColor = System.Drawing.Color.Black
        Me._lblStatus.Location = New System.Drawing.Point(478, 655)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(66, 25)
        Me._lblStatus.TabIndex = 12
        Me._lblStatus.Text = "---"
        Me._lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rtbTEST
        '
        Me._rtbTEST.BackColor = System.Drawing.Color.Silver
        Me._rtbTEST.ForeColor = System.Drawing.Color.Black
        Me._rtbTEST.Location = New System.Drawing.Point(5, 575)
        Me._rtbTEST.Name = "_rtbTEST"
        Me._rtbTEST.Size = New System.Drawing.Size(553, 116)
        Me._rtbTEST.TabIndex = 11
        Me._rtbTEST.Text = ""
        '
        '_pcb_50000
        '
        Me._pcb_50000.BackgroundImage = CType(resources.GetObject("_pcb_50000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_50000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_50000.Location = New System.Drawing.Point(936, 559)
        Me._pcb_50000.Name = "_pcb_50000"
        Me._pcb_50000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_50000.TabIndex = 205
        Me._pcb_50000.TabStop = False
        '
        '_pcb_20000
        '
        Me._pcb_20000.BackgroundImage = CType(resources.GetObject("_pcb_20000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_20000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_20000.Location = New System.Drawing.Point(936, 483)
        Me._pcb_20000.Name = "_pcb_20000"
        Me._pcb_20000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_20000.TabIndex = 204
        Me._pcb_20000.TabStop = False
        '
        '_pcb_10000
        '
        Me._pcb_10000.BackgroundImage = CType(resources.GetObject("_pcb_10000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_10000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_10000.Location = New System.Drawing.Point(936, 407)
        Me._pcb_10000.Name = "_pcb_10000"
        Me._pcb_10000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_10000.TabIndex = 203
        Me._pcb_10000.TabStop = False
        '
        '_pcb_05000
        '
        Me._pcb_05000.BackgroundImage = CType(resources.GetObject("_pcb_05000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_05000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_05000.Location = New System.Drawing.Point(936, 331)
        Me._pcb_05000.Name = "_pcb_05000"
        Me._pcb_05000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_05000.TabIndex = 202
        Me._pcb_05000.TabStop = False
        '
        '_pcb_01000
        '
        Me._pcb_01000.BackgroundImage = CType(resources.GetObject("_pcb_01000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_01000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_01000.Location = New System.Drawing.Point(936, 179)
        Me._pcb_01000.Name = "_pcb_01000"
        Me._pcb_01000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_01000.TabIndex = 200
        Me._pcb_01000.TabStop = False
        '
        '_pcb_00500
        '
        Me._pcb_00500.BackgroundImage = CType(resources.GetObject("_pcb_00500.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00500.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00500.Location = New System.Drawing.Point(936, 103)
        Me._pcb_00500.Name = "_pcb_00500"
        Me._pcb_00500.Size = New System.Drawing.Size(146, 70)
        Me._pcb_00500.TabIndex = 199
        Me._pcb_00500.TabStop = False
        '
        '_pcb_02000
        '
        Me._pcb_02000.BackgroundImage = CType(resources.GetObject("_pcb_02000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_02000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_02000.Location = New System.Drawing.Point(936, 255)
        Me._pcb_02000.Name = "_pcb_02000"
        Me._pcb_02000.Size = New System.Drawing.Size(146, 70)
        Me._pcb_02000.TabIndex = 201
        Me._pcb_02000.TabStop = False
        '
        'B068_DispositivoVNEAutomaticCash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(918, 729)
        Me.Controls.Add(Me._pcb_50000)
        Me.Controls.Add(Me._pcb_20000)
        Me.Controls.Add(Me._pcb_10000)
        Me.Controls.Add(Me._pcb_05000)
        Me.Controls.Add(Me._pcb_01000)
        Me.Controls.Add(Me._pcb_00500)
        Me.Controls.Add(Me._pcb_02000)
        Me.Controls.Add(Me._dtpAL)
        Me.Controls.Add(Me._dtpDAL)
        Me.Controls.Add(Me._btnCMD_72)
        Me.Controls.Add(Me._btnCMD_71)
        Me.Controls.Add(Me._btnCMD_70)
        Me.Controls.Add(Me._btnCMD_65)
        Me.Controls.Add(Me._btnCMD_60)
        Me.Controls.Add(Me._lblGRANTotale)
        Me.Controls.Add(Me._lblGRANTotaleDESC)
        Me.Controls.Add(Me._grbMONETE)
        Me.Controls.Add(Me._grbBANCONOTE)
        Me.Controls.Add(Me._btnCMD_55)
        Me.Controls.Add(Me._btnCMD_51)
        Me.Controls.Add(Me._btnCMD_50)
        Me.Controls.Add(Me._btnCMD_41)
        Me.Controls.Add(Me._btnCMD_40)
        Me.Controls.Add(Me._btnCMD_31)
        Me.Controls.Add(Me._btnCMD_30)
        Me.Controls.Add(Me._cmbTaglio)
        Me.Controls.Add(Me._btnCMD_12)
        Me.Controls.Add(Me._txtPrelievoPendente)
        Me.Controls.Add(Me._btnCMD_11)
        Me.Controls.Add(Me._btnCMD_10)
        Me.Controls.Add(Me._btnCMD_05)
        Me.Controls.Add(Me._rdbRestituisci)
        Me.Controls.Add(Me._rdbAccettaPagamentoParziale)
        Me.Controls.Add(Me._btnCMD_03)
        Me.Controls.Add(Me._txtPagamentoPendente)
        Me.Controls.Add(Me._btnCMD_02)
        Me.Controls.Add(Me._btnCMD_01)
        Me.Controls.Add(Me._btnCMD_20)
        Me.Controls.Add(Me._lblStatus)
        Me.Controls.Add(Me._rtbTEST)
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
        Me._grbMONETE.ResumeLayout(False)
        CType(Me._pcb_00200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00002, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbBANCONOTE.ResumeLayout(False)
        CType(Me._pcbBanconota_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbBanconota_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbBanconota_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbBanconota_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbBanconota_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_50000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_20000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_10000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_05000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_01000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_00500, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_02000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
