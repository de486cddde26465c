Partial Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B064_DispositivoCustomCashKeeper))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._pcbLogo = New System.Windows.Forms.PictureBox()
        Me._lblEuro2 = New System.Windows.Forms.Label()
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._lblSTATO = New System.Windows.Forms.Label()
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
        Me._lblDESC_09 = New System.Windows.Forms.Label()
        Me._lblDESC_10 = New System.Windows.Forms.Label()
        Me._lblDESC_08 = New System.Windows.Forms.Label()
        Me._lblDESC_07 = New System.Windows.Forms.Label()
        Me._lblDESC_06 = New System.Windows.Forms.Label()
        Me._lblDESC_04 = New System.Windows.Forms.Label()
        Me._lblDESC_05 = New System.Windows.Forms.Label()
        Me._lblDESC_03 = New System.Windows.Forms.Label()
        Me._lblDESC_02 = New System.Windows.Forms.Label()
        Me._lblDESC_01 = New System.Windows.Forms.Label()
        Me._lbl_00001_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00005_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00005_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00005_STATO = New System.Windows.Forms.Label()
        Me._lbl_00005_MAX = New System.Windows.Forms.Label()
        Me._lbl_00005_MIN = New System.Windows.Forms.Label()
        Me._lbl_00010_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00010_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00010_STATO = New System.Windows.Forms.Label()
        Me._lbl_00010_MAX = New System.Windows.Forms.Label()
        Me._lbl_00010_MIN = New System.Windows.Forms.Label()
        Me._lbl_00020_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00020_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00020_STATO = New System.Windows.Forms.Label()
        Me._lbl_00020_MAX = New System.Windows.Forms.Label()
        Me._lbl_00020_MIN = New System.Windows.Forms.Label()
        Me._lbl_00002_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00002_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00002_STATO = New System.Windows.Forms.Label()
        Me._lbl_00002_MAX = New System.Windows.Forms.Label()
        Me._lbl_00002_MIN = New System.Windows.Forms.Label()
        Me._lbl_00050_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00050_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00050_STATO = New System.Windows.Forms.Label()
        Me._lbl_00050_MAX = New System.Windows.Forms.Label()
        Me._lbl_00050_MIN = New System.Windows.Forms.Label()
        Me._lbl_00100_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00100_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00100_STATO = New System.Windows.Forms.Label()
        Me._lbl_00100_MAX = New System.Windows.Forms.Label()
        Me._lbl_00100_MIN = New System.Windows.Forms.Label()
        Me._lbl_00200_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00200_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00200_STATO = New System.Windows.Forms.Label()
        Me._lbl_00200_MAX = New System.Windows.Forms.Label()
        Me._lbl_00200_MIN = New System.Windows.Forms.Label()
        Me._lbl_01000_VALORE = New System.Windows.Forms.Label()
        Me._lbl_01000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_01000_STATO = New System.Windows.Forms.Label()
        Me._lbl_01000_MAX = New System.Windows.Forms.Label()
        Me._lbl_01000_MIN = New System.Windows.Forms.Label()
        Me._lbl_02000_VALORE = New System.Windows.Forms.Label()
        Me._lbl_02000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_02000_STATO = New System.Windows.Forms.Label()
        Me._lbl_02000_MAX = New System.Windows.Forms.Label()
        Me._lbl_02000_MIN = New System.Windows.Forms.Label()
        Me._lbl_05000_VALORE = New System.Windows.Forms.Label()
        Me._lbl_05000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_05000_STATO = New System.Windows.Forms.Label()
        Me._lbl_05000_MAX = New System.Windows.Forms.Label()
        Me._lbl_05000_MIN = New System.Windows.Forms.Label()
        Me._lbl_00500_VALORE = New System.Windows.Forms.Label()
        Me._lbl_00500_INPUT = New System.Windows.Forms.Label()
        Me._lbl_00500_STATO = New System.Windows.Forms.Label()
        Me._lbl_00500_MAX = New System.Windows.Forms.Label()
        Me._lbl_00500_MIN = New System.Windows.Forms.Label()
        Me._lbl_10000_VALORE = New System.Windows.Forms.Label()
        Me._lbl_10000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_10000_STATO = New System.Windows.Forms.Label()
        Me._lbl_10000_MAX = New System.Windows.Forms.Label()
        Me._lbl_10000_MIN = New System.Windows.Forms.Label()
        Me._lbl_20000_VALORE = New System.Windows.Forms.Label()
        Me._lbl_20000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_20000_STATO = New System.Windows.Forms.Label()
        Me._lbl_20000_MAX = New System.Windows.Forms.Label()
        Me._lbl_20000_MIN = New System.Windows.Forms.Label()
        Me._lbl_50000_VALORE = New System.Windows.Forms.Label()
        Me._lblEuro6 = New System.Windows.Forms.Label()
        Me._lblEuro7 = New System.Windows.Forms.Label()
        Me._lblEuro5 = New System.Windows.Forms.Label()
        Me._lblEuro4 = New System.Windows.Forms.Label()
        Me._lblTotCassetto = New System.Windows.Forms.Label()
        Me._lblDescTotCassetto = New System.Windows.Forms.Label()
        Me._lblDescTotale = New System.Windows.Forms.Label()
        Me._lblDescTotMonete = New System.Windows.Forms.Label()
        Me._lblDescTotBanconote = New System.Windows.Forms.Label()
        Me._lblTotale = New System.Windows.Forms.Label()
        Me._lblTotMonete = New System.Windows.Forms.Label()
        Me._lblTotBanconote = New System.Windows.Forms.Label()
        Me._lbl_50000_INPUT = New System.Windows.Forms.Label()
        Me._lbl_50000_STATO = New System.Windows.Forms.Label()
        Me._lbl_50000_MAX = New System.Windows.Forms.Label()
        Me._lbl_50000_MIN = New System.Windows.Forms.Label()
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
        Me._btnIncassa = New System.Windows.Forms.Button()
        Me._btnEmetti = New System.Windows.Forms.Button()
        Me._btnEmettiDettagliato = New System.Windows.Forms.Button()
        Me._btnConferma = New System.Windows.Forms.Button()
        Me._lblTOTALEtrasf = New System.Windows.Forms.Label()
        Me._lblRemoveNote = New System.Windows.Forms.Label()
        Me._btnSvuotamentoCompleto = New System.Windows.Forms.Button()
        Me._btnSvuotamentoControllato = New System.Windows.Forms.Button()
        Me._btnSvuotamentoCashBox = New System.Windows.Forms.Button()
        Me._rdbTUTTO = New System.Windows.Forms.RadioButton()
        Me._rdbMONETE = New System.Windows.Forms.RadioButton()
        Me._rdbBANCONOTE = New System.Windows.Forms.RadioButton()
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
        Me._btnAnnulla.TabIndex = 18
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_pcbLogo
        '
        Me._pcbLogo.BackColor = System.Drawing.Color.White
        Me._pcbLogo.BackgroundImage = CType(resources.GetObject("_pcbLogo.BackgroundImage"), System.Drawing.Image)
        Me._pcbLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbLogo.Location = New System.Drawing.Point(12, 12)
        Me._pcbLogo.Name = "_pcbLogo"
        Me._pcbLogo.Size = New System.Drawing.Size(237, 88)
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
        Me._tmrCONTROLLER.Interval = 1000
        '
        '_lblSTATO
        '
        Me._lblSTATO.BackColor = System.Drawing.Color.Lime
        Me._lblSTATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTATO.ForeColor = System.Drawing.Color.Black
        Me._lblSTATO.Location = New System.Drawing.Point(773, 104)
        Me._lblSTATO.Name = "_lblSTATO"
        Me._lblSTATO.Size = New System.Drawing.Size(120, 35)
        Me._lblSTATO.TabIndex = 10
        Me._lblSTATO.Text = "-----"
        Me._lblSTATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lsbTEST
        '
        Me._lsbTEST.BackColor = System.Drawing.Color.Black
        Me._lsbTEST.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsbTEST.ForeColor = System.Drawing.Color.White
        Me._lsbTEST.FormattingEnabled = True
        Me._lsbTEST.ItemHeight = 12
        Me._lsbTEST.Location = New System.Drawing.Point(12, 524)
        Me._lsbTEST.Name = "_lsbTEST"
        Me._lsbTEST.Size = New System.Drawing.Size(454, 76)
        Me._lsbTEST.TabIndex = 17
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
        Me._lblDEPOSITO.Text = "0"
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
        Me._lblTOTALESCONTRINO.Text = "0"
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
        Me._lblCAMBIO.Text = "0"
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
        '_panINVENTARIO
        '
        Me._panINVENTARIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_09)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_10)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_08)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_07)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_06)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_04)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_05)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_03)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_02)
        Me._panINVENTARIO.Controls.Add(Me._lblDESC_01)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00001_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00005_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00005_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00005_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00005_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00005_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00010_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00010_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00010_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00010_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00010_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00020_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00020_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00020_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00020_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00020_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00002_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00002_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00002_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00002_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00002_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00050_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00050_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00050_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00050_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00050_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00100_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00100_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00100_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00100_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00100_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00200_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00200_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00200_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00200_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00200_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_01000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_01000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_01000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_01000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_01000_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_02000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_02000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_02000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_02000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_02000_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_05000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_05000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_05000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_05000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_05000_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00500_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00500_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00500_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00500_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_00500_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_10000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_10000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_10000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_10000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_10000_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_20000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lbl_20000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_20000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_20000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_20000_MIN)
        Me._panINVENTARIO.Controls.Add(Me._lbl_50000_VALORE)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro6)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro7)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro5)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro4)
        Me._panINVENTARIO.Controls.Add(Me._lblTotCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotCassetto)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lblTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lbl_50000_INPUT)
        Me._panINVENTARIO.Controls.Add(Me._lbl_50000_STATO)
        Me._panINVENTARIO.Controls.Add(Me._lbl_50000_MAX)
        Me._panINVENTARIO.Controls.Add(Me._lbl_50000_MIN)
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
        Me._panINVENTARIO.Location = New System.Drawing.Point(12, 106)
        Me._panINVENTARIO.Name = "_panINVENTARIO"
        Me._panINVENTARIO.Size = New System.Drawing.Size(755, 408)
        Me._panINVENTARIO.TabIndex = 9
        '
        '_lblDESC_09
        '
        Me._lblDESC_09.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_09.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_09.Location = New System.Drawing.Point(626, 6)
        Me._lblDESC_09.Name = "_lblDESC_09"
        Me._lblDESC_09.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_09.TabIndex = 8
        Me._lblDESC_09.Text = "VAL."
        Me._lblDESC_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_10
        '
        Me._lblDESC_10.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_10.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_10.Location = New System.Drawing.Point(682, 6)
        Me._lblDESC_10.Name = "_lblDESC_10"
        Me._lblDESC_10.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_10.TabIndex = 9
        Me._lblDESC_10.Text = "-->"
        Me._lblDESC_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_08
        '
        Me._lblDESC_08.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_08.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_08.Location = New System.Drawing.Point(570, 6)
        Me._lblDESC_08.Name = "_lblDESC_08"
        Me._lblDESC_08.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_08.TabIndex = 7
        Me._lblDESC_08.Text = "STATO"
        Me._lblDESC_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_07
        '
        Me._lblDESC_07.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_07.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_07.Location = New System.Drawing.Point(514, 6)
        Me._lblDESC_07.Name = "_lblDESC_07"
        Me._lblDESC_07.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_07.TabIndex = 6
        Me._lblDESC_07.Text = "MAX"
        Me._lblDESC_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_06
        '
        Me._lblDESC_06.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_06.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_06.Location = New System.Drawing.Point(458, 6)
        Me._lblDESC_06.Name = "_lblDESC_06"
        Me._lblDESC_06.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_06.TabIndex = 5
        Me._lblDESC_06.Text = "MIN"
        Me._lblDESC_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_04
        '
        Me._lblDESC_04.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_04.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_04.Location = New System.Drawing.Point(252, 6)
        Me._lblDESC_04.Name = "_lblDESC_04"
        Me._lblDESC_04.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_04.TabIndex = 3
        Me._lblDESC_04.Text = "VAL."
        Me._lblDESC_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_05
        '
        Me._lblDESC_05.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_05.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_05.Location = New System.Drawing.Point(308, 6)
        Me._lblDESC_05.Name = "_lblDESC_05"
        Me._lblDESC_05.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_05.TabIndex = 4
        Me._lblDESC_05.Text = "-->"
        Me._lblDESC_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_03
        '
        Me._lblDESC_03.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_03.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_03.Location = New System.Drawing.Point(196, 6)
        Me._lblDESC_03.Name = "_lblDESC_03"
        Me._lblDESC_03.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_03.TabIndex = 2
        Me._lblDESC_03.Text = "STATO"
        Me._lblDESC_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_02
        '
        Me._lblDESC_02.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_02.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_02.Location = New System.Drawing.Point(140, 6)
        Me._lblDESC_02.Name = "_lblDESC_02"
        Me._lblDESC_02.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_02.TabIndex = 1
        Me._lblDESC_02.Text = "MAX"
        Me._lblDESC_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESC_01
        '
        Me._lblDESC_01.BackColor = System.Drawing.Color.Silver
        Me._lblDESC_01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDESC_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESC_01.ForeColor = System.Drawing.Color.Black
        Me._lblDESC_01.Location = New System.Drawing.Point(84, 6)
        Me._lblDESC_01.Name = "_lblDESC_01"
        Me._lblDESC_01.Size = New System.Drawing.Size(50, 22)
        Me._lblDESC_01.TabIndex = 0
        Me._lblDESC_01.Text = "MIN"
        Me._lblDESC_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00001_VALORE
        '
        Me._lbl_00001_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00001_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00001_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00001_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00001_VALORE.Location = New System.Drawing.Point(626, 281)
        Me._lbl_00001_VALORE.Name = "_lbl_00001_VALORE"
        Me._lbl_00001_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00001_VALORE.TabIndex = 80
        Me._lbl_00001_VALORE.Text = "0"
        Me._lbl_00001_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00005_VALORE
        '
        Me._lbl_00005_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00005_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00005_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00005_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00005_VALORE.Location = New System.Drawing.Point(626, 209)
        Me._lbl_00005_VALORE.Name = "_lbl_00005_VALORE"
        Me._lbl_00005_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00005_VALORE.TabIndex = 68
        Me._lbl_00005_VALORE.Text = "0"
        Me._lbl_00005_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00005_INPUT
        '
        Me._lbl_00005_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00005_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00005_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00005_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00005_INPUT.Location = New System.Drawing.Point(682, 209)
        Me._lbl_00005_INPUT.Name = "_lbl_00005_INPUT"
        Me._lbl_00005_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00005_INPUT.TabIndex = 69
        Me._lbl_00005_INPUT.Text = "0"
        Me._lbl_00005_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00005_STATO
        '
        Me._lbl_00005_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00005_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00005_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00005_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00005_STATO.Location = New System.Drawing.Point(570, 209)
        Me._lbl_00005_STATO.Name = "_lbl_00005_STATO"
        Me._lbl_00005_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00005_STATO.TabIndex = 67
        Me._lbl_00005_STATO.Text = "0"
        Me._lbl_00005_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00005_MAX
        '
        Me._lbl_00005_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00005_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00005_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00005_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00005_MAX.Location = New System.Drawing.Point(514, 209)
        Me._lbl_00005_MAX.Name = "_lbl_00005_MAX"
        Me._lbl_00005_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00005_MAX.TabIndex = 66
        Me._lbl_00005_MAX.Text = "0"
        Me._lbl_00005_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00005_MIN
        '
        Me._lbl_00005_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00005_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00005_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00005_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00005_MIN.Location = New System.Drawing.Point(458, 209)
        Me._lbl_00005_MIN.Name = "_lbl_00005_MIN"
        Me._lbl_00005_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00005_MIN.TabIndex = 65
        Me._lbl_00005_MIN.Text = "0"
        Me._lbl_00005_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00010_VALORE
        '
        Me._lbl_00010_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00010_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00010_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00010_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00010_VALORE.Location = New System.Drawing.Point(626, 173)
        Me._lbl_00010_VALORE.Name = "_lbl_00010_VALORE"
        Me._lbl_00010_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00010_VALORE.TabIndex = 58
        Me._lbl_00010_VALORE.Text = "0"
        Me._lbl_00010_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00010_INPUT
        '
        Me._lbl_00010_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00010_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00010_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00010_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00010_INPUT.Location = New System.Drawing.Point(682, 173)
        Me._lbl_00010_INPUT.Name = "_lbl_00010_INPUT"
        Me._lbl_00010_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00010_INPUT.TabIndex = 59
        Me._lbl_00010_INPUT.Text = "0"
        Me._lbl_00010_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00010_STATO
        '
        Me._lbl_00010_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00010_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00010_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00010_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00010_STATO.Location = New System.Drawing.Point(570, 173)
        Me._lbl_00010_STATO.Name = "_lbl_00010_STATO"
        Me._lbl_00010_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00010_STATO.TabIndex = 57
        Me._lbl_00010_STATO.Text = "0"
        Me._lbl_00010_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00010_MAX
        '
        Me._lbl_00010_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00010_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00010_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00010_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00010_MAX.Location = New System.Drawing.Point(514, 173)
        Me._lbl_00010_MAX.Name = "_lbl_00010_MAX"
        Me._lbl_00010_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00010_MAX.TabIndex = 56
        Me._lbl_00010_MAX.Text = "0"
        Me._lbl_00010_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00010_MIN
        '
        Me._lbl_00010_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00010_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00010_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00010_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00010_MIN.Location = New System.Drawing.Point(458, 173)
        Me._lbl_00010_MIN.Name = "_lbl_00010_MIN"
        Me._lbl_00010_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00010_MIN.TabIndex = 55
        Me._lbl_00010_MIN.Text = "0"
        Me._lbl_00010_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00020_VALORE
        '
        Me._lbl_00020_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00020_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00020_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00020_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00020_VALORE.Location = New System.Drawing.Point(626, 137)
        Me._lbl_00020_VALORE.Name = "_lbl_00020_VALORE"
        Me._lbl_00020_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00020_VALORE.TabIndex = 48
        Me._lbl_00020_VALORE.Text = "0"
        Me._lbl_00020_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00020_INPUT
        '
        Me._lbl_00020_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00020_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00020_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00020_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00020_INPUT.Location = New System.Drawing.Point(682, 137)
        Me._lbl_00020_INPUT.Name = "_lbl_00020_INPUT"
        Me._lbl_00020_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00020_INPUT.TabIndex = 49
        Me._lbl_00020_INPUT.Text = "0"
        Me._lbl_00020_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00020_STATO
        '
        Me._lbl_00020_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00020_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00020_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00020_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00020_STATO.Location = New System.Drawing.Point(570, 137)
        Me._lbl_00020_STATO.Name = "_lbl_00020_STATO"
        Me._lbl_00020_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00020_STATO.TabIndex = 47
        Me._lbl_00020_STATO.Text = "0"
        Me._lbl_00020_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00020_MAX
        '
        Me._lbl_00020_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00020_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00020_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00020_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00020_MAX.Location = New System.Drawing.Point(514, 137)
        Me._lbl_00020_MAX.Name = "_lbl_00020_MAX"
        Me._lbl_00020_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00020_MAX.TabIndex = 46
        Me._lbl_00020_MAX.Text = "0"
        Me._lbl_00020_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00020_MIN
        '
        Me._lbl_00020_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00020_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00020_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00020_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00020_MIN.Location = New System.Drawing.Point(458, 137)
        Me._lbl_00020_MIN.Name = "_lbl_00020_MIN"
        Me._lbl_00020_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00020_MIN.TabIndex = 45
        Me._lbl_00020_MIN.Text = "0"
        Me._lbl_00020_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00002_VALORE
        '
        Me._lbl_00002_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00002_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00002_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00002_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00002_VALORE.Location = New System.Drawing.Point(626, 245)
        Me._lbl_00002_VALORE.Name = "_lbl_00002_VALORE"
        Me._lbl_00002_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00002_VALORE.TabIndex = 78
        Me._lbl_00002_VALORE.Text = "0"
        Me._lbl_00002_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00002_INPUT
        '
        Me._lbl_00002_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00002_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00002_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00002_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00002_INPUT.Location = New System.Drawing.Point(682, 245)
        Me._lbl_00002_INPUT.Name = "_lbl_00002_INPUT"
        Me._lbl_00002_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00002_INPUT.TabIndex = 79
        Me._lbl_00002_INPUT.Text = "0"
        Me._lbl_00002_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00002_STATO
        '
        Me._lbl_00002_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00002_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00002_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00002_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00002_STATO.Location = New System.Drawing.Point(570, 245)
        Me._lbl_00002_STATO.Name = "_lbl_00002_STATO"
        Me._lbl_00002_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00002_STATO.TabIndex = 77
        Me._lbl_00002_STATO.Text = "0"
        Me._lbl_00002_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00002_MAX
        '
        Me._lbl_00002_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00002_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00002_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00002_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00002_MAX.Location = New System.Drawing.Point(514, 245)
        Me._lbl_00002_MAX.Name = "_lbl_00002_MAX"
        Me._lbl_00002_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00002_MAX.TabIndex = 76
        Me._lbl_00002_MAX.Text = "0"
        Me._lbl_00002_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00002_MIN
        '
        Me._lbl_00002_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00002_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00002_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00002_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00002_MIN.Location = New System.Drawing.Point(458, 245)
        Me._lbl_00002_MIN.Name = "_lbl_00002_MIN"
        Me._lbl_00002_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00002_MIN.TabIndex = 75
        Me._lbl_00002_MIN.Text = "0"
        Me._lbl_00002_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00050_VALORE
        '
        Me._lbl_00050_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00050_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00050_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00050_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00050_VALORE.Location = New System.Drawing.Point(626, 101)
        Me._lbl_00050_VALORE.Name = "_lbl_00050_VALORE"
        Me._lbl_00050_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00050_VALORE.TabIndex = 38
        Me._lbl_00050_VALORE.Text = "0"
        Me._lbl_00050_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00050_INPUT
        '
        Me._lbl_00050_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00050_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00050_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00050_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00050_INPUT.Location = New System.Drawing.Point(682, 101)
        Me._lbl_00050_INPUT.Name = "_lbl_00050_INPUT"
        Me._lbl_00050_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00050_INPUT.TabIndex = 39
        Me._lbl_00050_INPUT.Text = "0"
        Me._lbl_00050_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00050_STATO
        '
        Me._lbl_00050_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00050_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00050_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00050_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00050_STATO.Location = New System.Drawing.Point(570, 101)
        Me._lbl_00050_STATO.Name = "_lbl_00050_STATO"
        Me._lbl_00050_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00050_STATO.TabIndex = 37
        Me._lbl_00050_STATO.Text = "0"
        Me._lbl_00050_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00050_MAX
        '
        Me._lbl_00050_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00050_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00050_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00050_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00050_MAX.Location = New System.Drawing.Point(514, 101)
        Me._lbl_00050_MAX.Name = "_lbl_00050_MAX"
        Me._lbl_00050_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00050_MAX.TabIndex = 36
        Me._lbl_00050_MAX.Text = "0"
        Me._lbl_00050_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00050_MIN
        '
        Me._lbl_00050_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00050_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00050_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00050_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00050_MIN.Location = New System.Drawing.Point(458, 101)
        Me._lbl_00050_MIN.Name = "_lbl_00050_MIN"
        Me._lbl_00050_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00050_MIN.TabIndex = 35
        Me._lbl_00050_MIN.Text = "0"
        Me._lbl_00050_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00100_VALORE
        '
        Me._lbl_00100_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00100_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00100_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00100_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00100_VALORE.Location = New System.Drawing.Point(626, 65)
        Me._lbl_00100_VALORE.Name = "_lbl_00100_VALORE"
        Me._lbl_00100_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00100_VALORE.TabIndex = 28
        Me._lbl_00100_VALORE.Text = "0"
        Me._lbl_00100_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00100_INPUT
        '
        Me._lbl_00100_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00100_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00100_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00100_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00100_INPUT.Location = New System.Drawing.Point(682, 65)
        Me._lbl_00100_INPUT.Name = "_lbl_00100_INPUT"
        Me._lbl_00100_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00100_INPUT.TabIndex = 29
        Me._lbl_00100_INPUT.Text = "0"
        Me._lbl_00100_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00100_STATO
        '
        Me._lbl_00100_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00100_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00100_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00100_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00100_STATO.Location = New System.Drawing.Point(570, 65)
        Me._lbl_00100_STATO.Name = "_lbl_00100_STATO"
        Me._lbl_00100_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00100_STATO.TabIndex = 27
        Me._lbl_00100_STATO.Text = "0"
        Me._lbl_00100_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00100_MAX
        '
        Me._lbl_00100_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00100_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00100_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00100_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00100_MAX.Location = New System.Drawing.Point(514, 65)
        Me._lbl_00100_MAX.Name = "_lbl_00100_MAX"
        Me._lbl_00100_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00100_MAX.TabIndex = 26
        Me._lbl_00100_MAX.Text = "0"
        Me._lbl_00100_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00100_MIN
        '
        Me._lbl_00100_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00100_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00100_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00100_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00100_MIN.Location = New System.Drawing.Point(458, 65)
        Me._lbl_00100_MIN.Name = "_lbl_00100_MIN"
        Me._lbl_00100_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00100_MIN.TabIndex = 25
        Me._lbl_00100_MIN.Text = "0"
        Me._lbl_00100_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00200_VALORE
        '
        Me._lbl_00200_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00200_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00200_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00200_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00200_VALORE.Location = New System.Drawing.Point(626, 29)
        Me._lbl_00200_VALORE.Name = "_lbl_00200_VALORE"
        Me._lbl_00200_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00200_VALORE.TabIndex = 18
        Me._lbl_00200_VALORE.Text = "0"
        Me._lbl_00200_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00200_INPUT
        '
        Me._lbl_00200_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00200_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00200_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00200_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00200_INPUT.Location = New System.Drawing.Point(682, 29)
        Me._lbl_00200_INPUT.Name = "_lbl_00200_INPUT"
        Me._lbl_00200_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00200_INPUT.TabIndex = 19
        Me._lbl_00200_INPUT.Text = "0"
        Me._lbl_00200_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00200_STATO
        '
        Me._lbl_00200_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00200_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00200_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00200_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00200_STATO.Location = New System.Drawing.Point(570, 29)
        Me._lbl_00200_STATO.Name = "_lbl_00200_STATO"
        Me._lbl_00200_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00200_STATO.TabIndex = 17
        Me._lbl_00200_STATO.Text = "0"
        Me._lbl_00200_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00200_MAX
        '
        Me._lbl_00200_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00200_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00200_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00200_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00200_MAX.Location = New System.Drawing.Point(514, 29)
        Me._lbl_00200_MAX.Name = "_lbl_00200_MAX"
        Me._lbl_00200_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00200_MAX.TabIndex = 16
        Me._lbl_00200_MAX.Text = "0"
        Me._lbl_00200_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00200_MIN
        '
        Me._lbl_00200_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00200_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00200_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00200_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00200_MIN.Location = New System.Drawing.Point(458, 29)
        Me._lbl_00200_MIN.Name = "_lbl_00200_MIN"
        Me._lbl_00200_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00200_MIN.TabIndex = 15
        Me._lbl_00200_MIN.Text = "0"
        Me._lbl_00200_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_01000_VALORE
        '
        Me._lbl_01000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_01000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_01000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_01000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_01000_VALORE.Location = New System.Drawing.Point(252, 209)
        Me._lbl_01000_VALORE.Name = "_lbl_01000_VALORE"
        Me._lbl_01000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_01000_VALORE.TabIndex = 63
        Me._lbl_01000_VALORE.Text = "0"
        Me._lbl_01000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_01000_INPUT
        '
        Me._lbl_01000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_01000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_01000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_01000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_01000_INPUT.Location = New System.Drawing.Point(308, 209)
        Me._lbl_01000_INPUT.Name = "_lbl_01000_INPUT"
        Me._lbl_01000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_01000_INPUT.TabIndex = 64
        Me._lbl_01000_INPUT.Text = "0"
        Me._lbl_01000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_01000_STATO
        '
        Me._lbl_01000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_01000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_01000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_01000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_01000_STATO.Location = New System.Drawing.Point(196, 209)
        Me._lbl_01000_STATO.Name = "_lbl_01000_STATO"
        Me._lbl_01000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_01000_STATO.TabIndex = 62
        Me._lbl_01000_STATO.Text = "0"
        Me._lbl_01000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_01000_MAX
        '
        Me._lbl_01000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_01000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_01000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_01000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_01000_MAX.Location = New System.Drawing.Point(140, 209)
        Me._lbl_01000_MAX.Name = "_lbl_01000_MAX"
        Me._lbl_01000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_01000_MAX.TabIndex = 61
        Me._lbl_01000_MAX.Text = "0"
        Me._lbl_01000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_01000_MIN
        '
        Me._lbl_01000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_01000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_01000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_01000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_01000_MIN.Location = New System.Drawing.Point(84, 209)
        Me._lbl_01000_MIN.Name = "_lbl_01000_MIN"
        Me._lbl_01000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_01000_MIN.TabIndex = 60
        Me._lbl_01000_MIN.Text = "0"
        Me._lbl_01000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_02000_VALORE
        '
        Me._lbl_02000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_02000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_02000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_02000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_02000_VALORE.Location = New System.Drawing.Point(252, 173)
        Me._lbl_02000_VALORE.Name = "_lbl_02000_VALORE"
        Me._lbl_02000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_02000_VALORE.TabIndex = 53
        Me._lbl_02000_VALORE.Text = "0"
        Me._lbl_02000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_02000_INPUT
        '
        Me._lbl_02000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_02000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_02000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_02000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_02000_INPUT.Location = New System.Drawing.Point(308, 173)
        Me._lbl_02000_INPUT.Name = "_lbl_02000_INPUT"
        Me._lbl_02000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_02000_INPUT.TabIndex = 54
        Me._lbl_02000_INPUT.Text = "0"
        Me._lbl_02000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_02000_STATO
        '
        Me._lbl_02000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_02000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_02000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_02000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_02000_STATO.Location = New System.Drawing.Point(196, 173)
        Me._lbl_02000_STATO.Name = "_lbl_02000_STATO"
        Me._lbl_02000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_02000_STATO.TabIndex = 52
        Me._lbl_02000_STATO.Text = "0"
        Me._lbl_02000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_02000_MAX
        '
        Me._lbl_02000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_02000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_02000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_02000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_02000_MAX.Location = New System.Drawing.Point(140, 173)
        Me._lbl_02000_MAX.Name = "_lbl_02000_MAX"
        Me._lbl_02000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_02000_MAX.TabIndex = 51
        Me._lbl_02000_MAX.Text = "0"
        Me._lbl_02000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_02000_MIN
        '
        Me._lbl_02000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_02000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_02000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_02000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_02000_MIN.Location = New System.Drawing.Point(84, 173)
        Me._lbl_02000_MIN.Name = "_lbl_02000_MIN"
        Me._lbl_02000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_02000_MIN.TabIndex = 50
        Me._lbl_02000_MIN.Text = "0"
        Me._lbl_02000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_05000_VALORE
        '
        Me._lbl_05000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_05000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_05000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_05000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_05000_VALORE.Location = New System.Drawing.Point(252, 137)
        Me._lbl_05000_VALORE.Name = "_lbl_05000_VALORE"
        Me._lbl_05000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_05000_VALORE.TabIndex = 43
        Me._lbl_05000_VALORE.Text = "0"
        Me._lbl_05000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_05000_INPUT
        '
        Me._lbl_05000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_05000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_05000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_05000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_05000_INPUT.Location = New System.Drawing.Point(308, 137)
        Me._lbl_05000_INPUT.Name = "_lbl_05000_INPUT"
        Me._lbl_05000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_05000_INPUT.TabIndex = 44
        Me._lbl_05000_INPUT.Text = "0"
        Me._lbl_05000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_05000_STATO
        '
        Me._lbl_05000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_05000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_05000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_05000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_05000_STATO.Location = New System.Drawing.Point(196, 137)
        Me._lbl_05000_STATO.Name = "_lbl_05000_STATO"
        Me._lbl_05000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_05000_STATO.TabIndex = 42
        Me._lbl_05000_STATO.Text = "0"
        Me._lbl_05000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_05000_MAX
        '
        Me._lbl_05000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_05000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_05000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_05000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_05000_MAX.Location = New System.Drawing.Point(140, 137)
        Me._lbl_05000_MAX.Name = "_lbl_05000_MAX"
        Me._lbl_05000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_05000_MAX.TabIndex = 41
        Me._lbl_05000_MAX.Text = "0"
        Me._lbl_05000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_05000_MIN
        '
        Me._lbl_05000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_05000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_05000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_05000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_05000_MIN.Location = New System.Drawing.Point(84, 137)
        Me._lbl_05000_MIN.Name = "_lbl_05000_MIN"
        Me._lbl_05000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_05000_MIN.TabIndex = 40
        Me._lbl_05000_MIN.Text = "0"
        Me._lbl_05000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00500_VALORE
        '
        Me._lbl_00500_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_00500_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00500_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00500_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_00500_VALORE.Location = New System.Drawing.Point(252, 245)
        Me._lbl_00500_VALORE.Name = "_lbl_00500_VALORE"
        Me._lbl_00500_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00500_VALORE.TabIndex = 73
        Me._lbl_00500_VALORE.Text = "0"
        Me._lbl_00500_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00500_INPUT
        '
        Me._lbl_00500_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_00500_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00500_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00500_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_00500_INPUT.Location = New System.Drawing.Point(308, 245)
        Me._lbl_00500_INPUT.Name = "_lbl_00500_INPUT"
        Me._lbl_00500_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00500_INPUT.TabIndex = 74
        Me._lbl_00500_INPUT.Text = "0"
        Me._lbl_00500_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00500_STATO
        '
        Me._lbl_00500_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_00500_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00500_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00500_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_00500_STATO.Location = New System.Drawing.Point(196, 245)
        Me._lbl_00500_STATO.Name = "_lbl_00500_STATO"
        Me._lbl_00500_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00500_STATO.TabIndex = 72
        Me._lbl_00500_STATO.Text = "0"
        Me._lbl_00500_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00500_MAX
        '
        Me._lbl_00500_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_00500_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00500_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00500_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_00500_MAX.Location = New System.Drawing.Point(140, 245)
        Me._lbl_00500_MAX.Name = "_lbl_00500_MAX"
        Me._lbl_00500_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00500_MAX.TabIndex = 71
        Me._lbl_00500_MAX.Text = "0"
        Me._lbl_00500_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_00500_MIN
        '
        Me._lbl_00500_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_00500_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_00500_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_00500_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_00500_MIN.Location = New System.Drawing.Point(84, 245)
        Me._lbl_00500_MIN.Name = "_lbl_00500_MIN"
        Me._lbl_00500_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_00500_MIN.TabIndex = 70
        Me._lbl_00500_MIN.Text = "0"
        Me._lbl_00500_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10000_VALORE
        '
        Me._lbl_10000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_10000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_10000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_10000_VALORE.Location = New System.Drawing.Point(252, 101)
        Me._lbl_10000_VALORE.Name = "_lbl_10000_VALORE"
        Me._lbl_10000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_10000_VALORE.TabIndex = 33
        Me._lbl_10000_VALORE.Text = "0"
        Me._lbl_10000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10000_INPUT
        '
        Me._lbl_10000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_10000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_10000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_10000_INPUT.Location = New System.Drawing.Point(308, 101)
        Me._lbl_10000_INPUT.Name = "_lbl_10000_INPUT"
        Me._lbl_10000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_10000_INPUT.TabIndex = 34
        Me._lbl_10000_INPUT.Text = "0"
        Me._lbl_10000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10000_STATO
        '
        Me._lbl_10000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_10000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_10000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_10000_STATO.Location = New System.Drawing.Point(196, 101)
        Me._lbl_10000_STATO.Name = "_lbl_10000_STATO"
        Me._lbl_10000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_10000_STATO.TabIndex = 32
        Me._lbl_10000_STATO.Text = "0"
        Me._lbl_10000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10000_MAX
        '
        Me._lbl_10000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_10000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_10000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_10000_MAX.Location = New System.Drawing.Point(140, 101)
        Me._lbl_10000_MAX.Name = "_lbl_10000_MAX"
        Me._lbl_10000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_10000_MAX.TabIndex = 31
        Me._lbl_10000_MAX.Text = "0"
        Me._lbl_10000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10000_MIN
        '
        Me._lbl_10000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_10000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_10000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_10000_MIN.Location = New System.Drawing.Point(84, 101)
        Me._lbl_10000_MIN.Name = "_lbl_10000_MIN"
        Me._lbl_10000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_10000_MIN.TabIndex = 30
        Me._lbl_10000_MIN.Text = "0"
        Me._lbl_10000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20000_VALORE
        '
        Me._lbl_20000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_20000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_20000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_20000_VALORE.Location = New System.Drawing.Point(252, 65)
        Me._lbl_20000_VALORE.Name = "_lbl_20000_VALORE"
        Me._lbl_20000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_20000_VALORE.TabIndex = 23
        Me._lbl_20000_VALORE.Text = "0"
        Me._lbl_20000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20000_INPUT
        '
        Me._lbl_20000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_20000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_20000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_20000_INPUT.Location = New System.Drawing.Point(308, 65)
        Me._lbl_20000_INPUT.Name = "_lbl_20000_INPUT"
        Me._lbl_20000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_20000_INPUT.TabIndex = 24
        Me._lbl_20000_INPUT.Text = "0"
        Me._lbl_20000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20000_STATO
        '
        Me._lbl_20000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_20000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_20000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_20000_STATO.Location = New System.Drawing.Point(196, 65)
        Me._lbl_20000_STATO.Name = "_lbl_20000_STATO"
        Me._lbl_20000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_20000_STATO.TabIndex = 22
        Me._lbl_20000_STATO.Text = "0"
        Me._lbl_20000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20000_MAX
        '
        Me._lbl_20000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_20000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_20000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_20000_MAX.Location = New System.Drawing.Point(140, 65)
        Me._lbl_20000_MAX.Name = "_lbl_20000_MAX"
        Me._lbl_20000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_20000_MAX.TabIndex = 21
        Me._lbl_20000_MAX.Text = "0"
        Me._lbl_20000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20000_MIN
        '
        Me._lbl_20000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_20000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_20000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_20000_MIN.Location = New System.Drawing.Point(84, 65)
        Me._lbl_20000_MIN.Name = "_lbl_20000_MIN"
        Me._lbl_20000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_20000_MIN.TabIndex = 20
        Me._lbl_20000_MIN.Text = "0"
        Me._lbl_20000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50000_VALORE
        '
        Me._lbl_50000_VALORE.BackColor = System.Drawing.Color.White
        Me._lbl_50000_VALORE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_50000_VALORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50000_VALORE.ForeColor = System.Drawing.Color.Black
        Me._lbl_50000_VALORE.Location = New System.Drawing.Point(252, 29)
        Me._lbl_50000_VALORE.Name = "_lbl_50000_VALORE"
        Me._lbl_50000_VALORE.Size = New System.Drawing.Size(50, 35)
        Me._lbl_50000_VALORE.TabIndex = 13
        Me._lbl_50000_VALORE.Text = "0"
        Me._lbl_50000_VALORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro6
        '
        Me._lblEuro6.BackColor = System.Drawing.Color.Silver
        Me._lblEuro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro6.ForeColor = System.Drawing.Color.Black
        Me._lblEuro6.Location = New System.Drawing.Point(507, 365)
        Me._lblEuro6.Name = "_lblEuro6"
        Me._lblEuro6.Size = New System.Drawing.Size(26, 20)
        Me._lblEuro6.TabIndex = 89
        Me._lblEuro6.Text = "€"
        Me._lblEuro6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro7
        '
        Me._lblEuro7.BackColor = System.Drawing.Color.Silver
        Me._lblEuro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro7.ForeColor = System.Drawing.Color.Black
        Me._lblEuro7.Location = New System.Drawing.Point(704, 360)
        Me._lblEuro7.Name = "_lblEuro7"
        Me._lblEuro7.Size = New System.Drawing.Size(26, 30)
        Me._lblEuro7.TabIndex = 92
        Me._lblEuro7.Text = "€"
        Me._lblEuro7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro5
        '
        Me._lblEuro5.BackColor = System.Drawing.Color.Silver
        Me._lblEuro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro5.ForeColor = System.Drawing.Color.Black
        Me._lblEuro5.Location = New System.Drawing.Point(331, 366)
        Me._lblEuro5.Name = "_lblEuro5"
        Me._lblEuro5.Size = New System.Drawing.Size(26, 20)
        Me._lblEuro5.TabIndex = 86
        Me._lblEuro5.Text = "€"
        Me._lblEuro5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro4
        '
        Me._lblEuro4.BackColor = System.Drawing.Color.Silver
        Me._lblEuro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro4.ForeColor = System.Drawing.Color.Black
        Me._lblEuro4.Location = New System.Drawing.Point(156, 365)
        Me._lblEuro4.Name = "_lblEuro4"
        Me._lblEuro4.Size = New System.Drawing.Size(26, 20)
        Me._lblEuro4.TabIndex = 83
        Me._lblEuro4.Text = "€"
        Me._lblEuro4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotCassetto
        '
        Me._lblTotCassetto.BackColor = System.Drawing.Color.White
        Me._lblTotCassetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotCassetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotCassetto.ForeColor = System.Drawing.Color.Black
        Me._lblTotCassetto.Location = New System.Drawing.Point(361, 365)
        Me._lblTotCassetto.Name = "_lblTotCassetto"
        Me._lblTotCassetto.Size = New System.Drawing.Size(140, 24)
        Me._lblTotCassetto.TabIndex = 88
        Me._lblTotCassetto.Text = "0"
        Me._lblTotCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotCassetto
        '
        Me._lblDescTotCassetto.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotCassetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotCassetto.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotCassetto.Location = New System.Drawing.Point(361, 336)
        Me._lblDescTotCassetto.Name = "_lblDescTotCassetto"
        Me._lblDescTotCassetto.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotCassetto.TabIndex = 87
        Me._lblDescTotCassetto.Text = "CASSETTO"
        Me._lblDescTotCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotale
        '
        Me._lblDescTotale.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotale.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotale.Location = New System.Drawing.Point(558, 325)
        Me._lblDescTotale.Name = "_lblDescTotale"
        Me._lblDescTotale.Size = New System.Drawing.Size(140, 30)
        Me._lblDescTotale.TabIndex = 90
        Me._lblDescTotale.Text = "TOTALE"
        Me._lblDescTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotMonete
        '
        Me._lblDescTotMonete.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotMonete.Location = New System.Drawing.Point(185, 336)
        Me._lblDescTotMonete.Name = "_lblDescTotMonete"
        Me._lblDescTotMonete.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotMonete.TabIndex = 84
        Me._lblDescTotMonete.Text = "MONETE"
        Me._lblDescTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotBanconote
        '
        Me._lblDescTotBanconote.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotBanconote.Location = New System.Drawing.Point(10, 335)
        Me._lblDescTotBanconote.Name = "_lblDescTotBanconote"
        Me._lblDescTotBanconote.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotBanconote.TabIndex = 81
        Me._lblDescTotBanconote.Text = "BANCONOTE"
        Me._lblDescTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.White
        Me._lblTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.ForeColor = System.Drawing.Color.Black
        Me._lblTotale.Location = New System.Drawing.Point(558, 360)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(140, 34)
        Me._lblTotale.TabIndex = 91
        Me._lblTotale.Text = "0"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotMonete
        '
        Me._lblTotMonete.BackColor = System.Drawing.Color.White
        Me._lblTotMonete.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblTotMonete.Location = New System.Drawing.Point(185, 366)
        Me._lblTotMonete.Name = "_lblTotMonete"
        Me._lblTotMonete.Size = New System.Drawing.Size(140, 24)
        Me._lblTotMonete.TabIndex = 85
        Me._lblTotMonete.Text = "0"
        Me._lblTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotBanconote
        '
        Me._lblTotBanconote.BackColor = System.Drawing.Color.White
        Me._lblTotBanconote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblTotBanconote.Location = New System.Drawing.Point(10, 365)
        Me._lblTotBanconote.Name = "_lblTotBanconote"
        Me._lblTotBanconote.Size = New System.Drawing.Size(140, 24)
        Me._lblTotBanconote.TabIndex = 82
        Me._lblTotBanconote.Text = "0"
        Me._lblTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50000_INPUT
        '
        Me._lbl_50000_INPUT.BackColor = System.Drawing.Color.White
        Me._lbl_50000_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_50000_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50000_INPUT.ForeColor = System.Drawing.Color.Black
        Me._lbl_50000_INPUT.Location = New System.Drawing.Point(308, 29)
        Me._lbl_50000_INPUT.Name = "_lbl_50000_INPUT"
        Me._lbl_50000_INPUT.Size = New System.Drawing.Size(50, 35)
        Me._lbl_50000_INPUT.TabIndex = 14
        Me._lbl_50000_INPUT.Text = "0"
        Me._lbl_50000_INPUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50000_STATO
        '
        Me._lbl_50000_STATO.BackColor = System.Drawing.Color.White
        Me._lbl_50000_STATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_50000_STATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50000_STATO.ForeColor = System.Drawing.Color.Black
        Me._lbl_50000_STATO.Location = New System.Drawing.Point(196, 29)
        Me._lbl_50000_STATO.Name = "_lbl_50000_STATO"
        Me._lbl_50000_STATO.Size = New System.Drawing.Size(50, 35)
        Me._lbl_50000_STATO.TabIndex = 12
        Me._lbl_50000_STATO.Text = "0"
        Me._lbl_50000_STATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50000_MAX
        '
        Me._lbl_50000_MAX.BackColor = System.Drawing.Color.White
        Me._lbl_50000_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_50000_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50000_MAX.ForeColor = System.Drawing.Color.Black
        Me._lbl_50000_MAX.Location = New System.Drawing.Point(140, 29)
        Me._lbl_50000_MAX.Name = "_lbl_50000_MAX"
        Me._lbl_50000_MAX.Size = New System.Drawing.Size(50, 35)
        Me._lbl_50000_MAX.TabIndex = 11
        Me._lbl_50000_MAX.Text = "0"
        Me._lbl_50000_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50000_MIN
        '
        Me._lbl_50000_MIN.BackColor = System.Drawing.Color.White
        Me._lbl_50000_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_50000_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50000_MIN.ForeColor = System.Drawing.Color.Black
        Me._lbl_50000_MIN.Location = New System.Drawing.Point(84, 29)
        Me._lbl_50000_MIN.Name = "_lbl_50000_MIN"
        Me._lbl_50000_MIN.Size = New System.Drawing.Size(50, 35)
        Me._lbl_50000_MIN.TabIndex = 10
        Me._lbl_50000_MIN.Text = "0"
        Me._lbl_50000_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pcb_00200
        '
        Me._pcb_00200.BackgroundImage = CType(resources.GetObject("_pcb_00200.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00200.Location = New System.Drawing.Point(387, 29)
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
        Me._pcb_00100.Location = New System.Drawing.Point(387, 65)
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
        Me._pcb_00050.Location = New System.Drawing.Point(387, 101)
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
        Me._pcb_00020.Location = New System.Drawing.Point(387, 137)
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
        Me._pcb_00010.Location = New System.Drawing.Point(387, 173)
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
        Me._pcb_00005.Location = New System.Drawing.Point(387, 209)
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
        Me._pcb_00002.Location = New System.Drawing.Point(387, 245)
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
        Me._pcb_00001.Location = New System.Drawing.Point(387, 281)
        Me._pcb_00001.Name = "_pcb_00001"
        Me._pcb_00001.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00001.TabIndex = 106
        Me._pcb_00001.TabStop = False
        '
        '_pcb_50000
        '
        Me._pcb_50000.BackgroundImage = CType(resources.GetObject("_pcb_50000.BackgroundImage"), System.Drawing.Image)
        Me._pcb_50000.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcb_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_50000.Location = New System.Drawing.Point(13, 29)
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
        Me._pcb_20000.Location = New System.Drawing.Point(13, 65)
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
        Me._pcb_10000.Location = New System.Drawing.Point(13, 101)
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
        Me._pcb_05000.Location = New System.Drawing.Point(13, 137)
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
        Me._pcb_02000.Location = New System.Drawing.Point(13, 173)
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
        Me._pcb_01000.Location = New System.Drawing.Point(13, 209)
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
        Me._pcb_00500.Location = New System.Drawing.Point(13, 245)
        Me._pcb_00500.Name = "_pcb_00500"
        Me._pcb_00500.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00500.TabIndex = 98
        Me._pcb_00500.TabStop = False
        '
        '_btnIncassa
        '
        Me._btnIncassa.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnIncassa.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnIncassa.ForeColor = System.Drawing.Color.Blue
        Me._btnIncassa.Location = New System.Drawing.Point(773, 274)
        Me._btnIncassa.Name = "_btnIncassa"
        Me._btnIncassa.Size = New System.Drawing.Size(120, 40)
        Me._btnIncassa.TabIndex = 13
        Me._btnIncassa.Text = "INCASSO"
        Me._btnIncassa.UseVisualStyleBackColor = False
        '
        '_btnEmetti
        '
        Me._btnEmetti.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEmetti.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnEmetti.ForeColor = System.Drawing.Color.Blue
        Me._btnEmetti.Location = New System.Drawing.Point(773, 182)
        Me._btnEmetti.Name = "_btnEmetti"
        Me._btnEmetti.Size = New System.Drawing.Size(120, 40)
        Me._btnEmetti.TabIndex = 12
        Me._btnEmetti.Text = "EMISSIONE"
        Me._btnEmetti.UseVisualStyleBackColor = False
        '
        '_btnEmettiDettagliato
        '
        Me._btnEmettiDettagliato.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEmettiDettagliato.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnEmettiDettagliato.ForeColor = System.Drawing.Color.Blue
        Me._btnEmettiDettagliato.Location = New System.Drawing.Point(773, 228)
        Me._btnEmettiDettagliato.Name = "_btnEmettiDettagliato"
        Me._btnEmettiDettagliato.Size = New System.Drawing.Size(120, 40)
        Me._btnEmettiDettagliato.TabIndex = 19
        Me._btnEmettiDettagliato.Text = "EMISSIONE CONTROLLATA"
        Me._btnEmettiDettagliato.UseVisualStyleBackColor = False
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnConferma.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnConferma.ForeColor = System.Drawing.Color.Blue
        Me._btnConferma.Location = New System.Drawing.Point(644, 558)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(120, 40)
        Me._btnConferma.TabIndex = 20
        Me._btnConferma.Text = "CONFERMA"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_lblTOTALEtrasf
        '
        Me._lblTOTALEtrasf.BackColor = System.Drawing.Color.White
        Me._lblTOTALEtrasf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTOTALEtrasf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALEtrasf.ForeColor = System.Drawing.Color.Black
        Me._lblTOTALEtrasf.Location = New System.Drawing.Point(492, 558)
        Me._lblTOTALEtrasf.Name = "_lblTOTALEtrasf"
        Me._lblTOTALEtrasf.Size = New System.Drawing.Size(140, 40)
        Me._lblTOTALEtrasf.TabIndex = 92
        Me._lblTOTALEtrasf.Text = "0,00"
        Me._lblTOTALEtrasf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRemoveNote
        '
        Me._lblRemoveNote.BackColor = System.Drawing.Color.Red
        Me._lblRemoveNote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblRemoveNote.ForeColor = System.Drawing.Color.White
        Me._lblRemoveNote.Location = New System.Drawing.Point(773, 139)
        Me._lblRemoveNote.Name = "_lblRemoveNote"
        Me._lblRemoveNote.Size = New System.Drawing.Size(120, 35)
        Me._lblRemoveNote.TabIndex = 93
        Me._lblRemoveNote.Text = "RIMUOVERE BANCONOTA"
        Me._lblRemoveNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblRemoveNote.Visible = False
        '
        '_btnSvuotamentoCompleto
        '
        Me._btnSvuotamentoCompleto.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnSvuotamentoCompleto.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnSvuotamentoCompleto.ForeColor = System.Drawing.Color.Blue
        Me._btnSvuotamentoCompleto.Location = New System.Drawing.Point(773, 320)
        Me._btnSvuotamentoCompleto.Name = "_btnSvuotamentoCompleto"
        Me._btnSvuotamentoCompleto.Size = New System.Drawing.Size(120, 40)
        Me._btnSvuotamentoCompleto.TabIndex = 94
        Me._btnSvuotamentoCompleto.Text = "TRASFERIMENTO"
        Me._btnSvuotamentoCompleto.UseVisualStyleBackColor = False
        '
        '_btnSvuotamentoControllato
        '
        Me._btnSvuotamentoControllato.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnSvuotamentoControllato.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnSvuotamentoControllato.ForeColor = System.Drawing.Color.Blue
        Me._btnSvuotamentoControllato.Location = New System.Drawing.Point(773, 366)
        Me._btnSvuotamentoControllato.Name = "_btnSvuotamentoControllato"
        Me._btnSvuotamentoControllato.Size = New System.Drawing.Size(120, 40)
        Me._btnSvuotamentoControllato.TabIndex = 95
        Me._btnSvuotamentoControllato.Text = "TRASFERIMENTO CONTROLLATO"
        Me._btnSvuotamentoControllato.UseVisualStyleBackColor = False
        '
        '_btnSvuotamentoCashBox
        '
        Me._btnSvuotamentoCashBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnSvuotamentoCashBox.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._btnSvuotamentoCashBox.ForeColor = System.Drawing.Color.Blue
        Me._btnSvuotamentoCashBox.Location = New System.Drawing.Point(773, 412)
        Me._btnSvuotamentoCashBox.Name = "_btnSvuotamentoCashBox"
        Me._btnSvuotamentoCashBox.Size = New System.Drawing.Size(120, 40)
        Me._btnSvuotamentoCashBox.TabIndex = 96
        Me._btnSvuotamentoCashBox.Text = "AZZERAMENTO CASSETTO"
        Me._btnSvuotamentoCashBox.UseVisualStyleBackColor = False
        '
        '_rdbTUTTO
        '
        Me._rdbTUTTO.AutoSize = True
        Me._rdbTUTTO.ForeColor = System.Drawing.Color.Black
        Me._rdbTUTTO.Location = New System.Drawing.Point(791, 504)
        Me._rdbTUTTO.Name = "_rdbTUTTO"
        Me._rdbTUTTO.Size = New System.Drawing.Size(62, 17)
        Me._rdbTUTTO.TabIndex = 98
        Me._rdbTUTTO.Text = "TUTTO"
        Me._rdbTUTTO.UseVisualStyleBackColor = True
        '
        '_rdbMONETE
        '
        Me._rdbMONETE.AutoSize = True
        Me._rdbMONETE.Checked = True
        Me._rdbMONETE.ForeColor = System.Drawing.Color.Black
        Me._rdbMONETE.Location = New System.Drawing.Point(791, 458)
        Me._rdbMONETE.Name = "_rdbMONETE"
        Me._rdbMONETE.Size = New System.Drawing.Size(71, 17)
        Me._rdbMONETE.TabIndex = 99
        Me._rdbMONETE.TabStop = True
        Me._rdbMONETE.Text = "MONETE"
        Me._rdbMONETE.UseVisualStyleBackColor = True
        '
        '_rdbBANCONOTE
        '
        Me._rdbBANCONOTE.AutoSize = True
        Me._rdbBANCONOTE.ForeColor = System.Drawing.Color.Black
        Me._rdbBANCONOTE.Location = New System.Drawing.Point(791, 481)
        Me._rdbBANCONOTE.Name = "_rdbBANCONOTE"
        Me._rdbBANCONOTE.Size = New System.Drawing.Size(92, 17)
        Me._rdbBANCONOTE.TabIndex = 100
        Me._rdbBANCONOTE.Text = "BANCONOTE"
        Me._rdbBANCONOTE.UseVisualStyleBackColor = True
        '
        'B064_DispositivoCustomCashKeeper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(904, 610)
        Me.Controls.Add(Me._rdbBANCONOTE)
        Me.Controls.Add(Me._rdbMONETE)
        Me.Controls.Add(Me._rdbTUTTO)
        Me.Controls.Add(Me._btnSvuotamentoCashBox)
        Me.Controls.Add(Me._btnSvuotamentoControllato)
        Me.Controls.Add(Me._btnSvuotamentoCompleto)
        Me.Controls.Add(Me._lblRemoveNote)
        Me.Controls.Add(Me._lblTOTALEtrasf)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnEmettiDettagliato)
        Me.Controls.Add(Me._lblSTATO)
        Me.Controls.Add(Me._panINVENTARIO)
        Me.Controls.Add(Me._lsbTEST)
        Me.Controls.Add(Me._btnIncassa)
        Me.Controls.Add(Me._btnEmetti)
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
