Partial Class B061_DispositivoGloryCashEVO_Cambio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B061_DispositivoGloryCashEVO_Cambio))
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me._pcbLogo = New System.Windows.Forms.PictureBox
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._panINVENTARIO = New System.Windows.Forms.Panel
        Me._bnX_50000 = New System.Windows.Forms.Button
        Me._bnX_20000 = New System.Windows.Forms.Button
        Me._bnX_10000 = New System.Windows.Forms.Button
        Me._bnX_05000 = New System.Windows.Forms.Button
        Me._bnX_02000 = New System.Windows.Forms.Button
        Me._bnX_01000 = New System.Windows.Forms.Button
        Me._bnX_00500 = New System.Windows.Forms.Button
        Me._bnX_00200 = New System.Windows.Forms.Button
        Me._bnX_00100 = New System.Windows.Forms.Button
        Me._bnX_00050 = New System.Windows.Forms.Button
        Me._bnX_00020 = New System.Windows.Forms.Button
        Me._bnX_00010 = New System.Windows.Forms.Button
        Me._bnX_00005 = New System.Windows.Forms.Button
        Me._bnX_00002 = New System.Windows.Forms.Button
        Me._bnX_00001 = New System.Windows.Forms.Button
        Me._bnM_00200 = New System.Windows.Forms.Button
        Me._bnM_00100 = New System.Windows.Forms.Button
        Me._bnM_00050 = New System.Windows.Forms.Button
        Me._bnM_00020 = New System.Windows.Forms.Button
        Me._bnM_00010 = New System.Windows.Forms.Button
        Me._bnM_00005 = New System.Windows.Forms.Button
        Me._bnM_00002 = New System.Windows.Forms.Button
        Me._bnM_00001 = New System.Windows.Forms.Button
        Me._bnP_00200 = New System.Windows.Forms.Button
        Me._bnP_00100 = New System.Windows.Forms.Button
        Me._bnP_00050 = New System.Windows.Forms.Button
        Me._bnP_00020 = New System.Windows.Forms.Button
        Me._bnP_00010 = New System.Windows.Forms.Button
        Me._bnP_00005 = New System.Windows.Forms.Button
        Me._bnP_00002 = New System.Windows.Forms.Button
        Me._bnP_00001 = New System.Windows.Forms.Button
        Me._bnM_50000 = New System.Windows.Forms.Button
        Me._bnM_20000 = New System.Windows.Forms.Button
        Me._bnM_10000 = New System.Windows.Forms.Button
        Me._bnM_05000 = New System.Windows.Forms.Button
        Me._bnM_02000 = New System.Windows.Forms.Button
        Me._bnM_01000 = New System.Windows.Forms.Button
        Me._bnM_00500 = New System.Windows.Forms.Button
        Me._bnP_50000 = New System.Windows.Forms.Button
        Me._bnP_20000 = New System.Windows.Forms.Button
        Me._bnP_10000 = New System.Windows.Forms.Button
        Me._bnP_05000 = New System.Windows.Forms.Button
        Me._bnP_02000 = New System.Windows.Forms.Button
        Me._bnP_01000 = New System.Windows.Forms.Button
        Me._bnP_00500 = New System.Windows.Forms.Button
        Me._lblEuro5 = New System.Windows.Forms.Label
        Me._lblEuro4 = New System.Windows.Forms.Label
        Me._lblEuro3 = New System.Windows.Forms.Label
        Me._lblDescTotale = New System.Windows.Forms.Label
        Me._lblDescTotMonete = New System.Windows.Forms.Label
        Me._lblDescTotBanconote = New System.Windows.Forms.Label
        Me._lblTotale = New System.Windows.Forms.Label
        Me._lblTotMonete = New System.Windows.Forms.Label
        Me._lblTotBanconote = New System.Windows.Forms.Label
        Me._lblSET_00200 = New System.Windows.Forms.Label
        Me._lblSET_00100 = New System.Windows.Forms.Label
        Me._lblSET_00050 = New System.Windows.Forms.Label
        Me._lblSET_00020 = New System.Windows.Forms.Label
        Me._lblSET_00010 = New System.Windows.Forms.Label
        Me._lblSET_00005 = New System.Windows.Forms.Label
        Me._lblSET_00002 = New System.Windows.Forms.Label
        Me._lblSET_00001 = New System.Windows.Forms.Label
        Me._lblSET_05000 = New System.Windows.Forms.Label
        Me._lblSET_50000 = New System.Windows.Forms.Label
        Me._lblSET_20000 = New System.Windows.Forms.Label
        Me._lblSET_10000 = New System.Windows.Forms.Label
        Me._lblSET_02000 = New System.Windows.Forms.Label
        Me._lblSET_01000 = New System.Windows.Forms.Label
        Me._lblSET_00500 = New System.Windows.Forms.Label
        Me._lblCount_05000 = New System.Windows.Forms.Label
        Me._lblCount_00200 = New System.Windows.Forms.Label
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
        Me._btnCONFERMA = New System.Windows.Forms.Button
        Me._lblEuro2 = New System.Windows.Forms.Label
        Me._lblTOTALEDACAMBIARE = New System.Windows.Forms.Label
        Me._lblTotaleDaCambiareDesc = New System.Windows.Forms.Label
        Me._btnAZZERA = New System.Windows.Forms.Button
        Me._btnAUTO = New System.Windows.Forms.Button
        Me._lblDIFFERENZADesc = New System.Windows.Forms.Label
        Me._lblDIFFERENZA = New System.Windows.Forms.Label
        Me._lblEuro1 = New System.Windows.Forms.Label
        Me._lblINFO = New System.Windows.Forms.Label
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
        Me._btnAnnulla.Location = New System.Drawing.Point(772, 489)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 0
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
        '_tmrCONTROLLER
        '
        Me._tmrCONTROLLER.Enabled = True
        '
        '_panINVENTARIO
        '
        Me._panINVENTARIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panINVENTARIO.Controls.Add(Me._bnX_50000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_20000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_10000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_05000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_02000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_01000)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00500)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00200)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00100)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00050)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00020)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00010)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00005)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00002)
        Me._panINVENTARIO.Controls.Add(Me._bnX_00001)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00200)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00100)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00050)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00020)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00010)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00005)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00002)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00001)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00200)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00100)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00050)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00020)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00010)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00005)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00002)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00001)
        Me._panINVENTARIO.Controls.Add(Me._bnM_50000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_20000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_10000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_05000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_02000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_01000)
        Me._panINVENTARIO.Controls.Add(Me._bnM_00500)
        Me._panINVENTARIO.Controls.Add(Me._bnP_50000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_20000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_10000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_05000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_02000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_01000)
        Me._panINVENTARIO.Controls.Add(Me._bnP_00500)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro5)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro4)
        Me._panINVENTARIO.Controls.Add(Me._lblEuro3)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblDescTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lblTotale)
        Me._panINVENTARIO.Controls.Add(Me._lblTotMonete)
        Me._panINVENTARIO.Controls.Add(Me._lblTotBanconote)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00200)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00100)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00050)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00020)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00010)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00005)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00002)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00001)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_50000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_20000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_10000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_02000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_01000)
        Me._panINVENTARIO.Controls.Add(Me._lblSET_00500)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_05000)
        Me._panINVENTARIO.Controls.Add(Me._lblCount_00200)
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
        Me._panINVENTARIO.Size = New System.Drawing.Size(754, 443)
        Me._panINVENTARIO.TabIndex = 7
        '
        '_bnX_50000
        '
        Me._bnX_50000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_50000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_50000.ForeColor = System.Drawing.Color.Red
        Me._bnX_50000.Location = New System.Drawing.Point(436, 175)
        Me._bnX_50000.Name = "_bnX_50000"
        Me._bnX_50000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_50000.TabIndex = 34
        Me._bnX_50000.Text = "X"
        Me._bnX_50000.UseVisualStyleBackColor = False
        '
        '_bnX_20000
        '
        Me._bnX_20000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_20000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_20000.ForeColor = System.Drawing.Color.Red
        Me._bnX_20000.Location = New System.Drawing.Point(365, 175)
        Me._bnX_20000.Name = "_bnX_20000"
        Me._bnX_20000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_20000.TabIndex = 33
        Me._bnX_20000.Text = "X"
        Me._bnX_20000.UseVisualStyleBackColor = False
        '
        '_bnX_10000
        '
        Me._bnX_10000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_10000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_10000.ForeColor = System.Drawing.Color.Red
        Me._bnX_10000.Location = New System.Drawing.Point(295, 175)
        Me._bnX_10000.Name = "_bnX_10000"
        Me._bnX_10000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_10000.TabIndex = 32
        Me._bnX_10000.Text = "X"
        Me._bnX_10000.UseVisualStyleBackColor = False
        '
        '_bnX_05000
        '
        Me._bnX_05000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_05000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_05000.ForeColor = System.Drawing.Color.Red
        Me._bnX_05000.Location = New System.Drawing.Point(224, 175)
        Me._bnX_05000.Name = "_bnX_05000"
        Me._bnX_05000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_05000.TabIndex = 31
        Me._bnX_05000.Text = "X"
        Me._bnX_05000.UseVisualStyleBackColor = False
        '
        '_bnX_02000
        '
        Me._bnX_02000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_02000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_02000.ForeColor = System.Drawing.Color.Red
        Me._bnX_02000.Location = New System.Drawing.Point(153, 175)
        Me._bnX_02000.Name = "_bnX_02000"
        Me._bnX_02000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_02000.TabIndex = 30
        Me._bnX_02000.Text = "X"
        Me._bnX_02000.UseVisualStyleBackColor = False
        '
        '_bnX_01000
        '
        Me._bnX_01000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_01000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_01000.ForeColor = System.Drawing.Color.Red
        Me._bnX_01000.Location = New System.Drawing.Point(82, 175)
        Me._bnX_01000.Name = "_bnX_01000"
        Me._bnX_01000.Size = New System.Drawing.Size(65, 25)
        Me._bnX_01000.TabIndex = 29
        Me._bnX_01000.Text = "X"
        Me._bnX_01000.UseVisualStyleBackColor = False
        '
        '_bnX_00500
        '
        Me._bnX_00500.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00500.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00500.ForeColor = System.Drawing.Color.Red
        Me._bnX_00500.Location = New System.Drawing.Point(11, 175)
        Me._bnX_00500.Name = "_bnX_00500"
        Me._bnX_00500.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00500.TabIndex = 28
        Me._bnX_00500.Text = "X"
        Me._bnX_00500.UseVisualStyleBackColor = False
        '
        '_bnX_00200
        '
        Me._bnX_00200.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00200.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00200.ForeColor = System.Drawing.Color.Red
        Me._bnX_00200.Location = New System.Drawing.Point(508, 378)
        Me._bnX_00200.Name = "_bnX_00200"
        Me._bnX_00200.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00200.TabIndex = 74
        Me._bnX_00200.Text = "X"
        Me._bnX_00200.UseVisualStyleBackColor = False
        '
        '_bnX_00100
        '
        Me._bnX_00100.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00100.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00100.ForeColor = System.Drawing.Color.Red
        Me._bnX_00100.Location = New System.Drawing.Point(436, 378)
        Me._bnX_00100.Name = "_bnX_00100"
        Me._bnX_00100.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00100.TabIndex = 73
        Me._bnX_00100.Text = "X"
        Me._bnX_00100.UseVisualStyleBackColor = False
        '
        '_bnX_00050
        '
        Me._bnX_00050.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00050.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00050.ForeColor = System.Drawing.Color.Red
        Me._bnX_00050.Location = New System.Drawing.Point(365, 378)
        Me._bnX_00050.Name = "_bnX_00050"
        Me._bnX_00050.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00050.TabIndex = 72
        Me._bnX_00050.Text = "X"
        Me._bnX_00050.UseVisualStyleBackColor = False
        '
        '_bnX_00020
        '
        Me._bnX_00020.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00020.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00020.ForeColor = System.Drawing.Color.Red
        Me._bnX_00020.Location = New System.Drawing.Point(295, 378)
        Me._bnX_00020.Name = "_bnX_00020"
        Me._bnX_00020.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00020.TabIndex = 71
        Me._bnX_00020.Text = "X"
        Me._bnX_00020.UseVisualStyleBackColor = False
        '
        '_bnX_00010
        '
        Me._bnX_00010.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00010.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00010.ForeColor = System.Drawing.Color.Red
        Me._bnX_00010.Location = New System.Drawing.Point(224, 378)
        Me._bnX_00010.Name = "_bnX_00010"
        Me._bnX_00010.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00010.TabIndex = 70
        Me._bnX_00010.Text = "X"
        Me._bnX_00010.UseVisualStyleBackColor = False
        '
        '_bnX_00005
        '
        Me._bnX_00005.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00005.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00005.ForeColor = System.Drawing.Color.Red
        Me._bnX_00005.Location = New System.Drawing.Point(153, 378)
        Me._bnX_00005.Name = "_bnX_00005"
        Me._bnX_00005.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00005.TabIndex = 69
        Me._bnX_00005.Text = "X"
        Me._bnX_00005.UseVisualStyleBackColor = False
        '
        '_bnX_00002
        '
        Me._bnX_00002.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00002.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00002.ForeColor = System.Drawing.Color.Red
        Me._bnX_00002.Location = New System.Drawing.Point(82, 378)
        Me._bnX_00002.Name = "_bnX_00002"
        Me._bnX_00002.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00002.TabIndex = 68
        Me._bnX_00002.Text = "X"
        Me._bnX_00002.UseVisualStyleBackColor = False
        '
        '_bnX_00001
        '
        Me._bnX_00001.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnX_00001.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnX_00001.ForeColor = System.Drawing.Color.Red
        Me._bnX_00001.Location = New System.Drawing.Point(11, 378)
        Me._bnX_00001.Name = "_bnX_00001"
        Me._bnX_00001.Size = New System.Drawing.Size(65, 25)
        Me._bnX_00001.TabIndex = 67
        Me._bnX_00001.Text = "X"
        Me._bnX_00001.UseVisualStyleBackColor = False
        '
        '_bnM_00200
        '
        Me._bnM_00200.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00200.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00200.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00200.Location = New System.Drawing.Point(508, 347)
        Me._bnM_00200.Name = "_bnM_00200"
        Me._bnM_00200.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00200.TabIndex = 66
        Me._bnM_00200.Text = "-"
        Me._bnM_00200.UseVisualStyleBackColor = False
        '
        '_bnM_00100
        '
        Me._bnM_00100.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00100.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00100.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00100.Location = New System.Drawing.Point(436, 347)
        Me._bnM_00100.Name = "_bnM_00100"
        Me._bnM_00100.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00100.TabIndex = 65
        Me._bnM_00100.Text = "-"
        Me._bnM_00100.UseVisualStyleBackColor = False
        '
        '_bnM_00050
        '
        Me._bnM_00050.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00050.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00050.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00050.Location = New System.Drawing.Point(365, 347)
        Me._bnM_00050.Name = "_bnM_00050"
        Me._bnM_00050.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00050.TabIndex = 64
        Me._bnM_00050.Text = "-"
        Me._bnM_00050.UseVisualStyleBackColor = False
        '
        '_bnM_00020
        '
        Me._bnM_00020.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00020.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00020.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00020.Location = New System.Drawing.Point(295, 347)
        Me._bnM_00020.Name = "_bnM_00020"
        Me._bnM_00020.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00020.TabIndex = 63
        Me._bnM_00020.Text = "-"
        Me._bnM_00020.UseVisualStyleBackColor = False
        '
        '_bnM_00010
        '
        Me._bnM_00010.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00010.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00010.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00010.Location = New System.Drawing.Point(224, 347)
        Me._bnM_00010.Name = "_bnM_00010"
        Me._bnM_00010.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00010.TabIndex = 62
        Me._bnM_00010.Text = "-"
        Me._bnM_00010.UseVisualStyleBackColor = False
        '
        '_bnM_00005
        '
        Me._bnM_00005.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00005.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00005.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00005.Location = New System.Drawing.Point(153, 347)
        Me._bnM_00005.Name = "_bnM_00005"
        Me._bnM_00005.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00005.TabIndex = 61
        Me._bnM_00005.Text = "-"
        Me._bnM_00005.UseVisualStyleBackColor = False
        '
        '_bnM_00002
        '
        Me._bnM_00002.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00002.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00002.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00002.Location = New System.Drawing.Point(82, 347)
        Me._bnM_00002.Name = "_bnM_00002"
        Me._bnM_00002.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00002.TabIndex = 60
        Me._bnM_00002.Text = "-"
        Me._bnM_00002.UseVisualStyleBackColor = False
        '
        '_bnM_00001
        '
        Me._bnM_00001.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00001.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00001.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00001.Location = New System.Drawing.Point(11, 347)
        Me._bnM_00001.Name = "_bnM_00001"
        Me._bnM_00001.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00001.TabIndex = 59
        Me._bnM_00001.Text = "-"
        Me._bnM_00001.UseVisualStyleBackColor = False
        '
        '_bnP_00200
        '
        Me._bnP_00200.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00200.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00200.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00200.Location = New System.Drawing.Point(508, 276)
        Me._bnP_00200.Name = "_bnP_00200"
        Me._bnP_00200.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00200.TabIndex = 50
        Me._bnP_00200.Text = "+"
        Me._bnP_00200.UseVisualStyleBackColor = False
        '
        '_bnP_00100
        '
        Me._bnP_00100.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00100.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00100.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00100.Location = New System.Drawing.Point(436, 276)
        Me._bnP_00100.Name = "_bnP_00100"
        Me._bnP_00100.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00100.TabIndex = 49
        Me._bnP_00100.Text = "+"
        Me._bnP_00100.UseVisualStyleBackColor = False
        '
        '_bnP_00050
        '
        Me._bnP_00050.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00050.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00050.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00050.Location = New System.Drawing.Point(365, 276)
        Me._bnP_00050.Name = "_bnP_00050"
        Me._bnP_00050.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00050.TabIndex = 48
        Me._bnP_00050.Text = "+"
        Me._bnP_00050.UseVisualStyleBackColor = False
        '
        '_bnP_00020
        '
        Me._bnP_00020.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00020.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00020.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00020.Location = New System.Drawing.Point(295, 276)
        Me._bnP_00020.Name = "_bnP_00020"
        Me._bnP_00020.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00020.TabIndex = 47
        Me._bnP_00020.Text = "+"
        Me._bnP_00020.UseVisualStyleBackColor = False
        '
        '_bnP_00010
        '
        Me._bnP_00010.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00010.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00010.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00010.Location = New System.Drawing.Point(224, 276)
        Me._bnP_00010.Name = "_bnP_00010"
        Me._bnP_00010.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00010.TabIndex = 46
        Me._bnP_00010.Text = "+"
        Me._bnP_00010.UseVisualStyleBackColor = False
        '
        '_bnP_00005
        '
        Me._bnP_00005.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00005.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00005.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00005.Location = New System.Drawing.Point(153, 276)
        Me._bnP_00005.Name = "_bnP_00005"
        Me._bnP_00005.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00005.TabIndex = 45
        Me._bnP_00005.Text = "+"
        Me._bnP_00005.UseVisualStyleBackColor = False
        '
        '_bnP_00002
        '
        Me._bnP_00002.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00002.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00002.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00002.Location = New System.Drawing.Point(82, 276)
        Me._bnP_00002.Name = "_bnP_00002"
        Me._bnP_00002.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00002.TabIndex = 44
        Me._bnP_00002.Text = "+"
        Me._bnP_00002.UseVisualStyleBackColor = False
        '
        '_bnP_00001
        '
        Me._bnP_00001.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00001.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00001.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00001.Location = New System.Drawing.Point(11, 276)
        Me._bnP_00001.Name = "_bnP_00001"
        Me._bnP_00001.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00001.TabIndex = 43
        Me._bnP_00001.Text = "+"
        Me._bnP_00001.UseVisualStyleBackColor = False
        '
        '_bnM_50000
        '
        Me._bnM_50000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_50000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_50000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_50000.Location = New System.Drawing.Point(436, 144)
        Me._bnM_50000.Name = "_bnM_50000"
        Me._bnM_50000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_50000.TabIndex = 27
        Me._bnM_50000.Text = "-"
        Me._bnM_50000.UseVisualStyleBackColor = False
        '
        '_bnM_20000
        '
        Me._bnM_20000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_20000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_20000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_20000.Location = New System.Drawing.Point(365, 144)
        Me._bnM_20000.Name = "_bnM_20000"
        Me._bnM_20000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_20000.TabIndex = 26
        Me._bnM_20000.Text = "-"
        Me._bnM_20000.UseVisualStyleBackColor = False
        '
        '_bnM_10000
        '
        Me._bnM_10000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_10000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_10000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_10000.Location = New System.Drawing.Point(295, 144)
        Me._bnM_10000.Name = "_bnM_10000"
        Me._bnM_10000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_10000.TabIndex = 25
        Me._bnM_10000.Text = "-"
        Me._bnM_10000.UseVisualStyleBackColor = False
        '
        '_bnM_05000
        '
        Me._bnM_05000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_05000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_05000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_05000.Location = New System.Drawing.Point(224, 144)
        Me._bnM_05000.Name = "_bnM_05000"
        Me._bnM_05000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_05000.TabIndex = 24
        Me._bnM_05000.Text = "-"
        Me._bnM_05000.UseVisualStyleBackColor = False
        '
        '_bnM_02000
        '
        Me._bnM_02000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_02000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_02000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_02000.Location = New System.Drawing.Point(153, 144)
        Me._bnM_02000.Name = "_bnM_02000"
        Me._bnM_02000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_02000.TabIndex = 23
        Me._bnM_02000.Text = "-"
        Me._bnM_02000.UseVisualStyleBackColor = False
        '
        '_bnM_01000
        '
        Me._bnM_01000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_01000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_01000.ForeColor = System.Drawing.Color.Blue
        Me._bnM_01000.Location = New System.Drawing.Point(82, 144)
        Me._bnM_01000.Name = "_bnM_01000"
        Me._bnM_01000.Size = New System.Drawing.Size(65, 25)
        Me._bnM_01000.TabIndex = 22
        Me._bnM_01000.Text = "-"
        Me._bnM_01000.UseVisualStyleBackColor = False
        '
        '_bnM_00500
        '
        Me._bnM_00500.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnM_00500.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnM_00500.ForeColor = System.Drawing.Color.Blue
        Me._bnM_00500.Location = New System.Drawing.Point(11, 144)
        Me._bnM_00500.Name = "_bnM_00500"
        Me._bnM_00500.Size = New System.Drawing.Size(65, 25)
        Me._bnM_00500.TabIndex = 21
        Me._bnM_00500.Text = "-"
        Me._bnM_00500.UseVisualStyleBackColor = False
        '
        '_bnP_50000
        '
        Me._bnP_50000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_50000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_50000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_50000.Location = New System.Drawing.Point(436, 73)
        Me._bnP_50000.Name = "_bnP_50000"
        Me._bnP_50000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_50000.TabIndex = 13
        Me._bnP_50000.Text = "+"
        Me._bnP_50000.UseVisualStyleBackColor = False
        '
        '_bnP_20000
        '
        Me._bnP_20000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_20000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_20000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_20000.Location = New System.Drawing.Point(365, 73)
        Me._bnP_20000.Name = "_bnP_20000"
        Me._bnP_20000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_20000.TabIndex = 12
        Me._bnP_20000.Text = "+"
        Me._bnP_20000.UseVisualStyleBackColor = False
        '
        '_bnP_10000
        '
        Me._bnP_10000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_10000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_10000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_10000.Location = New System.Drawing.Point(295, 73)
        Me._bnP_10000.Name = "_bnP_10000"
        Me._bnP_10000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_10000.TabIndex = 11
        Me._bnP_10000.Text = "+"
        Me._bnP_10000.UseVisualStyleBackColor = False
        '
        '_bnP_05000
        '
        Me._bnP_05000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_05000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_05000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_05000.Location = New System.Drawing.Point(224, 73)
        Me._bnP_05000.Name = "_bnP_05000"
        Me._bnP_05000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_05000.TabIndex = 10
        Me._bnP_05000.Text = "+"
        Me._bnP_05000.UseVisualStyleBackColor = False
        '
        '_bnP_02000
        '
        Me._bnP_02000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_02000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_02000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_02000.Location = New System.Drawing.Point(153, 73)
        Me._bnP_02000.Name = "_bnP_02000"
        Me._bnP_02000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_02000.TabIndex = 9
        Me._bnP_02000.Text = "+"
        Me._bnP_02000.UseVisualStyleBackColor = False
        '
        '_bnP_01000
        '
        Me._bnP_01000.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_01000.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_01000.ForeColor = System.Drawing.Color.Blue
        Me._bnP_01000.Location = New System.Drawing.Point(82, 73)
        Me._bnP_01000.Name = "_bnP_01000"
        Me._bnP_01000.Size = New System.Drawing.Size(65, 25)
        Me._bnP_01000.TabIndex = 8
        Me._bnP_01000.Text = "+"
        Me._bnP_01000.UseVisualStyleBackColor = False
        '
        '_bnP_00500
        '
        Me._bnP_00500.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnP_00500.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnP_00500.ForeColor = System.Drawing.Color.Blue
        Me._bnP_00500.Location = New System.Drawing.Point(11, 73)
        Me._bnP_00500.Name = "_bnP_00500"
        Me._bnP_00500.Size = New System.Drawing.Size(65, 25)
        Me._bnP_00500.TabIndex = 7
        Me._bnP_00500.Text = "+"
        Me._bnP_00500.UseVisualStyleBackColor = False
        '
        '_lblEuro5
        '
        Me._lblEuro5.BackColor = System.Drawing.Color.Silver
        Me._lblEuro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro5.ForeColor = System.Drawing.Color.Black
        Me._lblEuro5.Location = New System.Drawing.Point(725, 393)
        Me._lblEuro5.Name = "_lblEuro5"
        Me._lblEuro5.Size = New System.Drawing.Size(26, 30)
        Me._lblEuro5.TabIndex = 83
        Me._lblEuro5.Text = "€"
        Me._lblEuro5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro4
        '
        Me._lblEuro4.BackColor = System.Drawing.Color.Silver
        Me._lblEuro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro4.ForeColor = System.Drawing.Color.Black
        Me._lblEuro4.Location = New System.Drawing.Point(722, 314)
        Me._lblEuro4.Name = "_lblEuro4"
        Me._lblEuro4.Size = New System.Drawing.Size(18, 20)
        Me._lblEuro4.TabIndex = 80
        Me._lblEuro4.Text = "€"
        Me._lblEuro4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro3
        '
        Me._lblEuro3.BackColor = System.Drawing.Color.Silver
        Me._lblEuro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro3.ForeColor = System.Drawing.Color.Black
        Me._lblEuro3.Location = New System.Drawing.Point(724, 109)
        Me._lblEuro3.Name = "_lblEuro3"
        Me._lblEuro3.Size = New System.Drawing.Size(19, 20)
        Me._lblEuro3.TabIndex = 77
        Me._lblEuro3.Text = "€"
        Me._lblEuro3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotale
        '
        Me._lblDescTotale.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotale.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotale.Location = New System.Drawing.Point(579, 358)
        Me._lblDescTotale.Name = "_lblDescTotale"
        Me._lblDescTotale.Size = New System.Drawing.Size(140, 30)
        Me._lblDescTotale.TabIndex = 81
        Me._lblDescTotale.Text = "TOTALE"
        Me._lblDescTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotMonete
        '
        Me._lblDescTotMonete.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotMonete.Location = New System.Drawing.Point(579, 284)
        Me._lblDescTotMonete.Name = "_lblDescTotMonete"
        Me._lblDescTotMonete.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotMonete.TabIndex = 78
        Me._lblDescTotMonete.Text = "MONETE"
        Me._lblDescTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescTotBanconote
        '
        Me._lblDescTotBanconote.BackColor = System.Drawing.Color.Silver
        Me._lblDescTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblDescTotBanconote.Location = New System.Drawing.Point(579, 79)
        Me._lblDescTotBanconote.Name = "_lblDescTotBanconote"
        Me._lblDescTotBanconote.Size = New System.Drawing.Size(140, 20)
        Me._lblDescTotBanconote.TabIndex = 75
        Me._lblDescTotBanconote.Text = "BANCONOTE"
        Me._lblDescTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.White
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.ForeColor = System.Drawing.Color.Black
        Me._lblTotale.Location = New System.Drawing.Point(579, 393)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(140, 34)
        Me._lblTotale.TabIndex = 82
        Me._lblTotale.Text = "0"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotMonete
        '
        Me._lblTotMonete.BackColor = System.Drawing.Color.White
        Me._lblTotMonete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotMonete.ForeColor = System.Drawing.Color.Black
        Me._lblTotMonete.Location = New System.Drawing.Point(579, 314)
        Me._lblTotMonete.Name = "_lblTotMonete"
        Me._lblTotMonete.Size = New System.Drawing.Size(140, 24)
        Me._lblTotMonete.TabIndex = 79
        Me._lblTotMonete.Text = "0"
        Me._lblTotMonete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotBanconote
        '
        Me._lblTotBanconote.BackColor = System.Drawing.Color.White
        Me._lblTotBanconote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._lblTotBanconote.Location = New System.Drawing.Point(579, 109)
        Me._lblTotBanconote.Name = "_lblTotBanconote"
        Me._lblTotBanconote.Size = New System.Drawing.Size(140, 24)
        Me._lblTotBanconote.TabIndex = 76
        Me._lblTotBanconote.Text = "0"
        Me._lblTotBanconote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSET_00200
        '
        Me._lblSET_00200.BackColor = System.Drawing.Color.White
        Me._lblSET_00200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00200.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00200.Location = New System.Drawing.Point(508, 304)
        Me._lblSET_00200.Name = "_lblSET_00200"
        Me._lblSET_00200.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00200.TabIndex = 58
        Me._lblSET_00200.Text = "0"
        Me._lblSET_00200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00200.Visible = False
        '
        '_lblSET_00100
        '
        Me._lblSET_00100.BackColor = System.Drawing.Color.White
        Me._lblSET_00100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00100.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00100.Location = New System.Drawing.Point(437, 304)
        Me._lblSET_00100.Name = "_lblSET_00100"
        Me._lblSET_00100.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00100.TabIndex = 57
        Me._lblSET_00100.Text = "0"
        Me._lblSET_00100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00100.Visible = False
        '
        '_lblSET_00050
        '
        Me._lblSET_00050.BackColor = System.Drawing.Color.White
        Me._lblSET_00050.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00050.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00050.Location = New System.Drawing.Point(365, 304)
        Me._lblSET_00050.Name = "_lblSET_00050"
        Me._lblSET_00050.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00050.TabIndex = 56
        Me._lblSET_00050.Text = "0"
        Me._lblSET_00050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00050.Visible = False
        '
        '_lblSET_00020
        '
        Me._lblSET_00020.BackColor = System.Drawing.Color.White
        Me._lblSET_00020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00020.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00020.Location = New System.Drawing.Point(295, 304)
        Me._lblSET_00020.Name = "_lblSET_00020"
        Me._lblSET_00020.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00020.TabIndex = 55
        Me._lblSET_00020.Text = "0"
        Me._lblSET_00020.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00020.Visible = False
        '
        '_lblSET_00010
        '
        Me._lblSET_00010.BackColor = System.Drawing.Color.White
        Me._lblSET_00010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00010.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00010.Location = New System.Drawing.Point(224, 304)
        Me._lblSET_00010.Name = "_lblSET_00010"
        Me._lblSET_00010.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00010.TabIndex = 54
        Me._lblSET_00010.Text = "0"
        Me._lblSET_00010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00010.Visible = False
        '
        '_lblSET_00005
        '
        Me._lblSET_00005.BackColor = System.Drawing.Color.White
        Me._lblSET_00005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00005.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00005.Location = New System.Drawing.Point(153, 304)
        Me._lblSET_00005.Name = "_lblSET_00005"
        Me._lblSET_00005.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00005.TabIndex = 53
        Me._lblSET_00005.Text = "0"
        Me._lblSET_00005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00005.Visible = False
        '
        '_lblSET_00002
        '
        Me._lblSET_00002.BackColor = System.Drawing.Color.White
        Me._lblSET_00002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00002.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00002.Location = New System.Drawing.Point(82, 304)
        Me._lblSET_00002.Name = "_lblSET_00002"
        Me._lblSET_00002.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00002.TabIndex = 52
        Me._lblSET_00002.Text = "0"
        Me._lblSET_00002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00002.Visible = False
        '
        '_lblSET_00001
        '
        Me._lblSET_00001.BackColor = System.Drawing.Color.White
        Me._lblSET_00001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00001.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00001.Location = New System.Drawing.Point(11, 304)
        Me._lblSET_00001.Name = "_lblSET_00001"
        Me._lblSET_00001.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00001.TabIndex = 51
        Me._lblSET_00001.Text = "0"
        Me._lblSET_00001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00001.Visible = False
        '
        '_lblSET_05000
        '
        Me._lblSET_05000.BackColor = System.Drawing.Color.White
        Me._lblSET_05000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_05000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_05000.Location = New System.Drawing.Point(224, 101)
        Me._lblSET_05000.Name = "_lblSET_05000"
        Me._lblSET_05000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_05000.TabIndex = 17
        Me._lblSET_05000.Text = "0"
        Me._lblSET_05000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_05000.Visible = False
        '
        '_lblSET_50000
        '
        Me._lblSET_50000.BackColor = System.Drawing.Color.White
        Me._lblSET_50000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_50000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_50000.Location = New System.Drawing.Point(437, 101)
        Me._lblSET_50000.Name = "_lblSET_50000"
        Me._lblSET_50000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_50000.TabIndex = 20
        Me._lblSET_50000.Text = "0"
        Me._lblSET_50000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_50000.Visible = False
        '
        '_lblSET_20000
        '
        Me._lblSET_20000.BackColor = System.Drawing.Color.White
        Me._lblSET_20000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_20000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_20000.Location = New System.Drawing.Point(366, 101)
        Me._lblSET_20000.Name = "_lblSET_20000"
        Me._lblSET_20000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_20000.TabIndex = 19
        Me._lblSET_20000.Text = "0"
        Me._lblSET_20000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_20000.Visible = False
        '
        '_lblSET_10000
        '
        Me._lblSET_10000.BackColor = System.Drawing.Color.White
        Me._lblSET_10000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_10000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_10000.Location = New System.Drawing.Point(295, 101)
        Me._lblSET_10000.Name = "_lblSET_10000"
        Me._lblSET_10000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_10000.TabIndex = 18
        Me._lblSET_10000.Text = "0"
        Me._lblSET_10000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_10000.Visible = False
        '
        '_lblSET_02000
        '
        Me._lblSET_02000.BackColor = System.Drawing.Color.White
        Me._lblSET_02000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_02000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_02000.Location = New System.Drawing.Point(153, 101)
        Me._lblSET_02000.Name = "_lblSET_02000"
        Me._lblSET_02000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_02000.TabIndex = 16
        Me._lblSET_02000.Text = "0"
        Me._lblSET_02000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_02000.Visible = False
        '
        '_lblSET_01000
        '
        Me._lblSET_01000.BackColor = System.Drawing.Color.White
        Me._lblSET_01000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_01000.ForeColor = System.Drawing.Color.Black
        Me._lblSET_01000.Location = New System.Drawing.Point(82, 101)
        Me._lblSET_01000.Name = "_lblSET_01000"
        Me._lblSET_01000.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_01000.TabIndex = 15
        Me._lblSET_01000.Text = "0"
        Me._lblSET_01000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_01000.Visible = False
        '
        '_lblSET_00500
        '
        Me._lblSET_00500.BackColor = System.Drawing.Color.White
        Me._lblSET_00500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSET_00500.ForeColor = System.Drawing.Color.Black
        Me._lblSET_00500.Location = New System.Drawing.Point(11, 101)
        Me._lblSET_00500.Name = "_lblSET_00500"
        Me._lblSET_00500.Size = New System.Drawing.Size(65, 40)
        Me._lblSET_00500.TabIndex = 14
        Me._lblSET_00500.Text = "0"
        Me._lblSET_00500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblSET_00500.Visible = False
        '
        '_lblCount_05000
        '
        Me._lblCount_05000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_05000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_05000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_05000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_05000.Location = New System.Drawing.Point(224, 50)
        Me._lblCount_05000.Name = "_lblCount_05000"
        Me._lblCount_05000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_05000.TabIndex = 3
        Me._lblCount_05000.Text = "15"
        Me._lblCount_05000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_05000.Visible = False
        '
        '_lblCount_00200
        '
        Me._lblCount_00200.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00200.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00200.Location = New System.Drawing.Point(508, 253)
        Me._lblCount_00200.Name = "_lblCount_00200"
        Me._lblCount_00200.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00200.TabIndex = 42
        Me._lblCount_00200.Text = "15"
        Me._lblCount_00200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00200.Visible = False
        '
        '_lblCount_00100
        '
        Me._lblCount_00100.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00100.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00100.Location = New System.Drawing.Point(437, 253)
        Me._lblCount_00100.Name = "_lblCount_00100"
        Me._lblCount_00100.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00100.TabIndex = 41
        Me._lblCount_00100.Text = "15"
        Me._lblCount_00100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00100.Visible = False
        '
        '_lblCount_00050
        '
        Me._lblCount_00050.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00050.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00050.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00050.Location = New System.Drawing.Point(366, 253)
        Me._lblCount_00050.Name = "_lblCount_00050"
        Me._lblCount_00050.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00050.TabIndex = 40
        Me._lblCount_00050.Text = "15"
        Me._lblCount_00050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00050.Visible = False
        '
        '_lblCount_00020
        '
        Me._lblCount_00020.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00020.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00020.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00020.Location = New System.Drawing.Point(295, 253)
        Me._lblCount_00020.Name = "_lblCount_00020"
        Me._lblCount_00020.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00020.TabIndex = 39
        Me._lblCount_00020.Text = "15"
        Me._lblCount_00020.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00020.Visible = False
        '
        '_lblCount_00010
        '
        Me._lblCount_00010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00010.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00010.Location = New System.Drawing.Point(224, 253)
        Me._lblCount_00010.Name = "_lblCount_00010"
        Me._lblCount_00010.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00010.TabIndex = 38
        Me._lblCount_00010.Text = "15"
        Me._lblCount_00010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00010.Visible = False
        '
        '_lblCount_00005
        '
        Me._lblCount_00005.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00005.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00005.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00005.Location = New System.Drawing.Point(153, 253)
        Me._lblCount_00005.Name = "_lblCount_00005"
        Me._lblCount_00005.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00005.TabIndex = 37
        Me._lblCount_00005.Text = "15"
        Me._lblCount_00005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00005.Visible = False
        '
        '_lblCount_00002
        '
        Me._lblCount_00002.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00002.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00002.Location = New System.Drawing.Point(82, 253)
        Me._lblCount_00002.Name = "_lblCount_00002"
        Me._lblCount_00002.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00002.TabIndex = 36
        Me._lblCount_00002.Text = "15"
        Me._lblCount_00002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00002.Visible = False
        '
        '_lblCount_00001
        '
        Me._lblCount_00001.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00001.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00001.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00001.Location = New System.Drawing.Point(11, 253)
        Me._lblCount_00001.Name = "_lblCount_00001"
        Me._lblCount_00001.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00001.TabIndex = 35
        Me._lblCount_00001.Text = "15"
        Me._lblCount_00001.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00001.Visible = False
        '
        '_lblCount_50000
        '
        Me._lblCount_50000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_50000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_50000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_50000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_50000.Location = New System.Drawing.Point(437, 50)
        Me._lblCount_50000.Name = "_lblCount_50000"
        Me._lblCount_50000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_50000.TabIndex = 6
        Me._lblCount_50000.Text = "15"
        Me._lblCount_50000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_50000.Visible = False
        '
        '_lblCount_20000
        '
        Me._lblCount_20000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_20000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_20000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_20000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_20000.Location = New System.Drawing.Point(366, 50)
        Me._lblCount_20000.Name = "_lblCount_20000"
        Me._lblCount_20000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_20000.TabIndex = 5
        Me._lblCount_20000.Text = "15"
        Me._lblCount_20000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_20000.Visible = False
        '
        '_lblCount_10000
        '
        Me._lblCount_10000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_10000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_10000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_10000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_10000.Location = New System.Drawing.Point(295, 50)
        Me._lblCount_10000.Name = "_lblCount_10000"
        Me._lblCount_10000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_10000.TabIndex = 4
        Me._lblCount_10000.Text = "15"
        Me._lblCount_10000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_10000.Visible = False
        '
        '_lblCount_02000
        '
        Me._lblCount_02000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_02000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_02000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_02000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_02000.Location = New System.Drawing.Point(153, 50)
        Me._lblCount_02000.Name = "_lblCount_02000"
        Me._lblCount_02000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_02000.TabIndex = 2
        Me._lblCount_02000.Text = "15"
        Me._lblCount_02000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_02000.Visible = False
        '
        '_lblCount_01000
        '
        Me._lblCount_01000.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_01000.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_01000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_01000.ForeColor = System.Drawing.Color.Black
        Me._lblCount_01000.Location = New System.Drawing.Point(82, 50)
        Me._lblCount_01000.Name = "_lblCount_01000"
        Me._lblCount_01000.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_01000.TabIndex = 1
        Me._lblCount_01000.Text = "15"
        Me._lblCount_01000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_01000.Visible = False
        '
        '_lblCount_00500
        '
        Me._lblCount_00500.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblCount_00500.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCount_00500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCount_00500.ForeColor = System.Drawing.Color.Black
        Me._lblCount_00500.Location = New System.Drawing.Point(11, 50)
        Me._lblCount_00500.Name = "_lblCount_00500"
        Me._lblCount_00500.Size = New System.Drawing.Size(65, 20)
        Me._lblCount_00500.TabIndex = 0
        Me._lblCount_00500.Text = "15"
        Me._lblCount_00500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCount_00500.Visible = False
        '
        '_pcb_00200
        '
        Me._pcb_00200.BackgroundImage = CType(resources.GetObject("_pcb_00200.BackgroundImage"), System.Drawing.Image)
        Me._pcb_00200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcb_00200.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcb_00200.Location = New System.Drawing.Point(508, 215)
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
        Me._pcb_00100.Location = New System.Drawing.Point(437, 215)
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
        Me._pcb_00050.Location = New System.Drawing.Point(366, 215)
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
        Me._pcb_00020.Location = New System.Drawing.Point(295, 215)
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
        Me._pcb_00010.Location = New System.Drawing.Point(224, 215)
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
        Me._pcb_00005.Location = New System.Drawing.Point(153, 215)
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
        Me._pcb_00002.Location = New System.Drawing.Point(82, 215)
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
        Me._pcb_00001.Location = New System.Drawing.Point(11, 215)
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
        Me._pcb_50000.Location = New System.Drawing.Point(437, 12)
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
        Me._pcb_20000.Location = New System.Drawing.Point(366, 12)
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
        Me._pcb_10000.Location = New System.Drawing.Point(295, 12)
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
        Me._pcb_05000.Location = New System.Drawing.Point(224, 12)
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
        Me._pcb_02000.Location = New System.Drawing.Point(153, 12)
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
        Me._pcb_01000.Location = New System.Drawing.Point(82, 12)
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
        Me._pcb_00500.Location = New System.Drawing.Point(11, 12)
        Me._pcb_00500.Name = "_pcb_00500"
        Me._pcb_00500.Size = New System.Drawing.Size(65, 35)
        Me._pcb_00500.TabIndex = 98
        Me._pcb_00500.TabStop = False
        Me._pcb_00500.Visible = False
        '
        '_btnCONFERMA
        '
        Me._btnCONFERMA.BackColor = System.Drawing.Color.Lime
        Me._btnCONFERMA.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCONFERMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnCONFERMA.Location = New System.Drawing.Point(772, 390)
        Me._btnCONFERMA.Name = "_btnCONFERMA"
        Me._btnCONFERMA.Size = New System.Drawing.Size(120, 40)
        Me._btnCONFERMA.TabIndex = 10
        Me._btnCONFERMA.Text = "CONFERMA"
        Me._btnCONFERMA.UseVisualStyleBackColor = False
        Me._btnCONFERMA.Visible = False
        '
        '_lblEuro2
        '
        Me._lblEuro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro2.ForeColor = System.Drawing.Color.Black
        Me._lblEuro2.Location = New System.Drawing.Point(620, 31)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro2.TabIndex = 2
        Me._lblEuro2.Text = "€"
        Me._lblEuro2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTOTALEDACAMBIARE
        '
        Me._lblTOTALEDACAMBIARE.BackColor = System.Drawing.Color.Blue
        Me._lblTOTALEDACAMBIARE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTOTALEDACAMBIARE.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTOTALEDACAMBIARE.ForeColor = System.Drawing.Color.White
        Me._lblTOTALEDACAMBIARE.Location = New System.Drawing.Point(454, 31)
        Me._lblTOTALEDACAMBIARE.Name = "_lblTOTALEDACAMBIARE"
        Me._lblTOTALEDACAMBIARE.Size = New System.Drawing.Size(160, 40)
        Me._lblTOTALEDACAMBIARE.TabIndex = 1
        Me._lblTOTALEDACAMBIARE.Text = "0"
        Me._lblTOTALEDACAMBIARE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotaleDaCambiareDesc
        '
        Me._lblTotaleDaCambiareDesc.BackColor = System.Drawing.Color.Silver
        Me._lblTotaleDaCambiareDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleDaCambiareDesc.ForeColor = System.Drawing.Color.Black
        Me._lblTotaleDaCambiareDesc.Location = New System.Drawing.Point(397, 9)
        Me._lblTotaleDaCambiareDesc.Name = "_lblTotaleDaCambiareDesc"
        Me._lblTotaleDaCambiareDesc.Size = New System.Drawing.Size(273, 20)
        Me._lblTotaleDaCambiareDesc.TabIndex = 0
        Me._lblTotaleDaCambiareDesc.Text = "IMPORTO DA CAMBIARE"
        Me._lblTotaleDaCambiareDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnAZZERA
        '
        Me._btnAZZERA.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAZZERA.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAZZERA.ForeColor = System.Drawing.Color.Blue
        Me._btnAZZERA.Location = New System.Drawing.Point(772, 228)
        Me._btnAZZERA.Name = "_btnAZZERA"
        Me._btnAZZERA.Size = New System.Drawing.Size(120, 40)
        Me._btnAZZERA.TabIndex = 8
        Me._btnAZZERA.Text = "AZZERA"
        Me._btnAZZERA.UseVisualStyleBackColor = False
        '
        '_btnAUTO
        '
        Me._btnAUTO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAUTO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAUTO.ForeColor = System.Drawing.Color.Blue
        Me._btnAUTO.Location = New System.Drawing.Point(772, 329)
        Me._btnAUTO.Name = "_btnAUTO"
        Me._btnAUTO.Size = New System.Drawing.Size(120, 55)
        Me._btnAUTO.TabIndex = 9
        Me._btnAUTO.Text = "AUTOMATICO"
        Me._btnAUTO.UseVisualStyleBackColor = False
        '
        '_lblDIFFERENZADesc
        '
        Me._lblDIFFERENZADesc.BackColor = System.Drawing.Color.Silver
        Me._lblDIFFERENZADesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDIFFERENZADesc.ForeColor = System.Drawing.Color.Black
        Me._lblDIFFERENZADesc.Location = New System.Drawing.Point(682, 9)
        Me._lblDIFFERENZADesc.Name = "_lblDIFFERENZADesc"
        Me._lblDIFFERENZADesc.Size = New System.Drawing.Size(161, 20)
        Me._lblDIFFERENZADesc.TabIndex = 3
        Me._lblDIFFERENZADesc.Text = "DIFFERENZA"
        Me._lblDIFFERENZADesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDIFFERENZA
        '
        Me._lblDIFFERENZA.BackColor = System.Drawing.Color.Blue
        Me._lblDIFFERENZA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDIFFERENZA.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDIFFERENZA.ForeColor = System.Drawing.Color.White
        Me._lblDIFFERENZA.Location = New System.Drawing.Point(683, 31)
        Me._lblDIFFERENZA.Name = "_lblDIFFERENZA"
        Me._lblDIFFERENZA.Size = New System.Drawing.Size(160, 40)
        Me._lblDIFFERENZA.TabIndex = 4
        Me._lblDIFFERENZA.Text = "0"
        Me._lblDIFFERENZA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro1
        '
        Me._lblEuro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro1.ForeColor = System.Drawing.Color.Black
        Me._lblEuro1.Location = New System.Drawing.Point(849, 31)
        Me._lblEuro1.Name = "_lblEuro1"
        Me._lblEuro1.Size = New System.Drawing.Size(40, 40)
        Me._lblEuro1.TabIndex = 5
        Me._lblEuro1.Text = "€"
        Me._lblEuro1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblINFO
        '
        Me._lblINFO.ForeColor = System.Drawing.Color.Black
        Me._lblINFO.Location = New System.Drawing.Point(122, 12)
        Me._lblINFO.Name = "_lblINFO"
        Me._lblINFO.Size = New System.Drawing.Size(322, 65)
        Me._lblINFO.TabIndex = 12
        Me._lblINFO.Text = "Premere sull'immagine del taglio per cambiare il massimo possibile in quel taglio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Quindi premere su AUTOMATICO " & _
            "se l'importo da cambiare non è ancora raggiunto e CONFERMARE. "
        '
        'B061_DispositivoGloryCashEVO_Cambio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(904, 541)
        Me.Controls.Add(Me._lblINFO)
        Me.Controls.Add(Me._lblEuro1)
        Me.Controls.Add(Me._lblDIFFERENZA)
        Me.Controls.Add(Me._lblDIFFERENZADesc)
        Me.Controls.Add(Me._btnAUTO)
        Me.Controls.Add(Me._btnAZZERA)
        Me.Controls.Add(Me._btnCONFERMA)
        Me.Controls.Add(Me._panINVENTARIO)
        Me.Controls.Add(Me._lblTotaleDaCambiareDesc)
        Me.Controls.Add(Me._lblTOTALEDACAMBIARE)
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

    End Sub

End Class
