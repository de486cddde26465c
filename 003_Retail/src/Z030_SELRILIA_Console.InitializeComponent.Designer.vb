Partial Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z030_SELRILIA_Console))
        Me._lbl_EGE_INIT = New System.Windows.Forms.Label()
        Me._pcbZOOM = New System.Windows.Forms.PictureBox()
        Me._btnPcbZOOMPiu = New System.Windows.Forms.Button()
        Me._btnPcbZOOMN = New System.Windows.Forms.Button()
        Me._btnPcbZOOMP = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Normal = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Impegni = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Editor = New System.Windows.Forms.Button()
        Me._btnPack = New System.Windows.Forms.Button()
        Me._btnConvenzioni = New System.Windows.Forms.Button()
        Me._rdb_BUILDER_Parcheggio = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Cabina = New System.Windows.Forms.RadioButton()
        Me._btnPrezzi = New System.Windows.Forms.Button()
        Me._btnStagioni = New System.Windows.Forms.Button()
        Me._rdb_BUILDER_Settore_5 = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Settore_4 = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Settore_3 = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Settore_2 = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Settore_1 = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Tenda = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Palma = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Sposta = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Spento = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Strada = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Cancella = New System.Windows.Forms.RadioButton()
        Me._rdb_BUILDER_Ombrellone = New System.Windows.Forms.RadioButton()
        Me._btn_SELRILIA_Preconto_N = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Acconto_N = New Retail.ButtonPlus()
        Me._lbl_SELRILIA_PAGATO_N = New System.Windows.Forms.Label()
        Me._lbl_SELRILIA_INFOCOMMAND = New System.Windows.Forms.Label()
        Me._btn_SELRILIA_Pacchetto = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Convenzione = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Ricerca = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Elimina = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_InsAgg = New System.Windows.Forms.Button()
        Me._lbl_SELRILIA_GIORNI_I = New System.Windows.Forms.Label()
        Me._lbl_SELRILIA_INFO_I = New Retail.LabelPlus()
        Me._lbl_SELRILIA_AL = New System.Windows.Forms.Label()
        Me._lbl_SELRILIA_DAL = New System.Windows.Forms.Label()
        Me._btnMesePiu = New System.Windows.Forms.Button()
        Me._btnMeseMeno = New System.Windows.Forms.Button()
        Me._btn_SELRILIAPlanningGeneral = New System.Windows.Forms.Button()
        Me._timerPcbZOOM = New System.Windows.Forms.Timer(Me.components)
        Me._pcbPlBianca = New System.Windows.Forms.PictureBox()
        Me._pcbPlGrigia = New System.Windows.Forms.PictureBox()
        Me._pcbPlBlu = New System.Windows.Forms.PictureBox()
        Me._pcbPlGiallo = New System.Windows.Forms.PictureBox()
        Me._pcbPlRosso = New System.Windows.Forms.PictureBox()
        Me._pcbPlVerde = New System.Windows.Forms.PictureBox()
        Me._panEDITOR = New System.Windows.Forms.Panel()
        Me._btnChessboard = New System.Windows.Forms.Button()
        Me._rdb_BUILDER_Rinomina = New System.Windows.Forms.RadioButton()
        Me._btnChiudiEDITOR = New System.Windows.Forms.Button()
        Me._lblOGGI = New System.Windows.Forms.Label()
        Me._btn_SELRILIA_Prenota = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Occupa = New System.Windows.Forms.Button()
        Me._chkSinglePlanning = New System.Windows.Forms.CheckBox()
        Me._timerWebListener = New System.Windows.Forms.Timer(Me.components)
        Me._timerWebResponder = New System.Windows.Forms.Timer(Me.components)
        Me._rtbOUTPUT = New System.Windows.Forms.RichTextBox()
        Me._btn_SELRILIA_Mappa1 = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Mappa2 = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Mappa3 = New System.Windows.Forms.Button()
        Me._btn_SELRILIA_Mappa4 = New System.Windows.Forms.Button()
        Me._pbp_SelriliaStampe = New Retail.PictureBoxPlus()
        Me._ppb_SelriliaExit = New Retail.PictureBoxPlus()
        Me._pbp_SelriliaLogin = New Retail.PictureBoxPlus()
        CType(Me._pcbZOOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlBianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlGrigia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlBlu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlGiallo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlRosso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panEDITOR.SuspendLayout()
        CType(Me._pbp_SelriliaStampe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ppb_SelriliaExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_SelriliaLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lbl_EGE_INIT
        '
        Me._lbl_EGE_INIT.BackColor = System.Drawing.Color.Blue
        Me._lbl_EGE_INIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_EGE_INIT.ForeColor = System.Drawing.Color.White
        Me._lbl_EGE_INIT.Location = New System.Drawing.Point(643, 6)
        Me._lbl_EGE_INIT.Name = "_lbl_EGE_INIT"
        Me._lbl_EGE_INIT.Size = New System.Drawing.Size(117, 66)
        Me._lbl_EGE_INIT.TabIndex = 1112
        Me._lbl_EGE_INIT.Text = "Inizializzazione in corso..."
        Me._lbl_EGE_INIT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lbl_EGE_INIT.Visible = False
        '
        '_pcbZOOM
        '
        Me._pcbZOOM.BackColor = System.Drawing.Color.Black
        Me._pcbZOOM.Location = New System.Drawing.Point(640, 2)
        Me._pcbZOOM.Name = "_pcbZOOM"
        Me._pcbZOOM.Size = New System.Drawing.Size(123, 75)
        Me._pcbZOOM.TabIndex = 1099
        Me._pcbZOOM.TabStop = False
        Me._pcbZOOM.Visible = False
        '
        '_btnPcbZOOMPiu
        '
        Me._btnPcbZOOMPiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnPcbZOOMPiu.ForeColor = System.Drawing.Color.White
        Me._btnPcbZOOMPiu.Location = New System.Drawing.Point(602, 2)
        Me._btnPcbZOOMPiu.Name = "_btnPcbZOOMPiu"
        Me._btnPcbZOOMPiu.Size = New System.Drawing.Size(37, 25)
        Me._btnPcbZOOMPiu.TabIndex = 1102
        Me._btnPcbZOOMPiu.Text = "Z"
        Me._btnPcbZOOMPiu.UseVisualStyleBackColor = False
        '
        '_btnPcbZOOMN
        '
        Me._btnPcbZOOMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnPcbZOOMN.ForeColor = System.Drawing.Color.White
        Me._btnPcbZOOMN.Location = New System.Drawing.Point(602, 28)
        Me._btnPcbZOOMN.Name = "_btnPcbZOOMN"
        Me._btnPcbZOOMN.Size = New System.Drawing.Size(37, 25)
        Me._btnPcbZOOMN.TabIndex = 1101
        Me._btnPcbZOOMN.Text = "NSPC"
        Me._btnPcbZOOMN.UseVisualStyleBackColor = False
        '
        '_btnPcbZOOMP
        '
        Me._btnPcbZOOMP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnPcbZOOMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPcbZOOMP.ForeColor = System.Drawing.Color.White
        Me._btnPcbZOOMP.Location = New System.Drawing.Point(602, 54)
        Me._btnPcbZOOMP.Name = "_btnPcbZOOMP"
        Me._btnPcbZOOMP.Size = New System.Drawing.Size(37, 25)
        Me._btnPcbZOOMP.TabIndex = 1100
        Me._btnPcbZOOMP.Text = "Prt"
        Me._btnPcbZOOMP.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Normal
        '
        Me._btn_SELRILIA_Normal.BackColor = System.Drawing.Color.Yellow
        Me._btn_SELRILIA_Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_SELRILIA_Normal.ForeColor = System.Drawing.Color.Black
        Me._btn_SELRILIA_Normal.Location = New System.Drawing.Point(867, 84)
        Me._btn_SELRILIA_Normal.Name = "_btn_SELRILIA_Normal"
        Me._btn_SELRILIA_Normal.Size = New System.Drawing.Size(50, 25)
        Me._btn_SELRILIA_Normal.TabIndex = 1109
        Me._btn_SELRILIA_Normal.Text = "NOR"
        Me._btn_SELRILIA_Normal.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Impegni
        '
        Me._btn_SELRILIA_Impegni.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_SELRILIA_Impegni.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Impegni.Location = New System.Drawing.Point(923, 84)
        Me._btn_SELRILIA_Impegni.Name = "_btn_SELRILIA_Impegni"
        Me._btn_SELRILIA_Impegni.Size = New System.Drawing.Size(50, 25)
        Me._btn_SELRILIA_Impegni.TabIndex = 1108
        Me._btn_SELRILIA_Impegni.Text = "IMP"
        Me._btn_SELRILIA_Impegni.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Editor
        '
        Me._btn_SELRILIA_Editor.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Editor.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Editor.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Editor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIA_Editor.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Editor.Location = New System.Drawing.Point(556, 36)
        Me._btn_SELRILIA_Editor.Name = "_btn_SELRILIA_Editor"
        Me._btn_SELRILIA_Editor.Size = New System.Drawing.Size(40, 40)
        Me._btn_SELRILIA_Editor.TabIndex = 1107
        Me._btn_SELRILIA_Editor.UseVisualStyleBackColor = False
        '
        '_btnPack
        '
        Me._btnPack.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnPack.BackgroundImage = CType(resources.GetObject("_btnPack.BackgroundImage"), System.Drawing.Image)
        Me._btnPack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPack.ForeColor = System.Drawing.Color.White
        Me._btnPack.Location = New System.Drawing.Point(417, 3)
        Me._btnPack.Name = "_btnPack"
        Me._btnPack.Size = New System.Drawing.Size(40, 40)
        Me._btnPack.TabIndex = 9
        Me._btnPack.UseVisualStyleBackColor = False
        '
        '_btnConvenzioni
        '
        Me._btnConvenzioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnConvenzioni.BackgroundImage = CType(resources.GetObject("_btnConvenzioni.BackgroundImage"), System.Drawing.Image)
        Me._btnConvenzioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnConvenzioni.ForeColor = System.Drawing.Color.White
        Me._btnConvenzioni.Location = New System.Drawing.Point(497, 3)
        Me._btnConvenzioni.Name = "_btnConvenzioni"
        Me._btnConvenzioni.Size = New System.Drawing.Size(40, 40)
        Me._btnConvenzioni.TabIndex = 11
        Me._btnConvenzioni.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Parcheggio
        '
        Me._rdb_BUILDER_Parcheggio.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Parcheggio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Parcheggio.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Parcheggio.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Parcheggio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Parcheggio.Location = New System.Drawing.Point(217, 3)
        Me._rdb_BUILDER_Parcheggio.Name = "_rdb_BUILDER_Parcheggio"
        Me._rdb_BUILDER_Parcheggio.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Parcheggio.TabIndex = 5
        Me._rdb_BUILDER_Parcheggio.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Cabina
        '
        Me._rdb_BUILDER_Cabina.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Cabina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Cabina.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Cabina.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Cabina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Cabina.Location = New System.Drawing.Point(177, 3)
        Me._rdb_BUILDER_Cabina.Name = "_rdb_BUILDER_Cabina"
        Me._rdb_BUILDER_Cabina.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Cabina.TabIndex = 4
        Me._rdb_BUILDER_Cabina.UseVisualStyleBackColor = False
        '
        '_btnPrezzi
        '
        Me._btnPrezzi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnPrezzi.BackgroundImage = CType(resources.GetObject("_btnPrezzi.BackgroundImage"), System.Drawing.Image)
        Me._btnPrezzi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPrezzi.ForeColor = System.Drawing.Color.White
        Me._btnPrezzi.Location = New System.Drawing.Point(377, 3)
        Me._btnPrezzi.Name = "_btnPrezzi"
        Me._btnPrezzi.Size = New System.Drawing.Size(40, 40)
        Me._btnPrezzi.TabIndex = 8
        Me._btnPrezzi.UseVisualStyleBackColor = False
        '
        '_btnStagioni
        '
        Me._btnStagioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnStagioni.BackgroundImage = CType(resources.GetObject("_btnStagioni.BackgroundImage"), System.Drawing.Image)
        Me._btnStagioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnStagioni.ForeColor = System.Drawing.Color.White
        Me._btnStagioni.Location = New System.Drawing.Point(457, 3)
        Me._btnStagioni.Name = "_btnStagioni"
        Me._btnStagioni.Size = New System.Drawing.Size(40, 40)
        Me._btnStagioni.TabIndex = 10
        Me._btnStagioni.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Settore_5
        '
        Me._rdb_BUILDER_Settore_5.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Settore_5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Settore_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Settore_5.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Settore_5.Location = New System.Drawing.Point(337, 49)
        Me._rdb_BUILDER_Settore_5.Name = "_rdb_BUILDER_Settore_5"
        Me._rdb_BUILDER_Settore_5.Size = New System.Drawing.Size(80, 20)
        Me._rdb_BUILDER_Settore_5.TabIndex = 16
        Me._rdb_BUILDER_Settore_5.Text = "SETTORE 5"
        Me._rdb_BUILDER_Settore_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdb_BUILDER_Settore_5.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Settore_4
        '
        Me._rdb_BUILDER_Settore_4.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Settore_4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Settore_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Settore_4.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Settore_4.Location = New System.Drawing.Point(257, 49)
        Me._rdb_BUILDER_Settore_4.Name = "_rdb_BUILDER_Settore_4"
        Me._rdb_BUILDER_Settore_4.Size = New System.Drawing.Size(80, 20)
        Me._rdb_BUILDER_Settore_4.TabIndex = 15
        Me._rdb_BUILDER_Settore_4.Text = "SETTORE 4"
        Me._rdb_BUILDER_Settore_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdb_BUILDER_Settore_4.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Settore_3
        '
        Me._rdb_BUILDER_Settore_3.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Settore_3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Settore_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Settore_3.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Settore_3.Location = New System.Drawing.Point(177, 49)
        Me._rdb_BUILDER_Settore_3.Name = "_rdb_BUILDER_Settore_3"
        Me._rdb_BUILDER_Settore_3.Size = New System.Drawing.Size(80, 20)
        Me._rdb_BUILDER_Settore_3.TabIndex = 14
        Me._rdb_BUILDER_Settore_3.Text = "SETTORE 3"
        Me._rdb_BUILDER_Settore_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdb_BUILDER_Settore_3.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Settore_2
        '
        Me._rdb_BUILDER_Settore_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Settore_2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Settore_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Settore_2.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Settore_2.Location = New System.Drawing.Point(97, 49)
        Me._rdb_BUILDER_Settore_2.Name = "_rdb_BUILDER_Settore_2"
        Me._rdb_BUILDER_Settore_2.Size = New System.Drawing.Size(80, 20)
        Me._rdb_BUILDER_Settore_2.TabIndex = 13
        Me._rdb_BUILDER_Settore_2.Text = "SETTORE 2"
        Me._rdb_BUILDER_Settore_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdb_BUILDER_Settore_2.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Settore_1
        '
        Me._rdb_BUILDER_Settore_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Settore_1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Settore_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Settore_1.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Settore_1.Location = New System.Drawing.Point(17, 49)
        Me._rdb_BUILDER_Settore_1.Name = "_rdb_BUILDER_Settore_1"
        Me._rdb_BUILDER_Settore_1.Size = New System.Drawing.Size(80, 20)
        Me._rdb_BUILDER_Settore_1.TabIndex = 12
        Me._rdb_BUILDER_Settore_1.Text = "SETTORE 1"
        Me._rdb_BUILDER_Settore_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdb_BUILDER_Settore_1.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Tenda
        '
        Me._rdb_BUILDER_Tenda.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Tenda.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Tenda.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Tenda.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Tenda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Tenda.Location = New System.Drawing.Point(137, 3)
        Me._rdb_BUILDER_Tenda.Name = "_rdb_BUILDER_Tenda"
        Me._rdb_BUILDER_Tenda.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Tenda.TabIndex = 3
        Me._rdb_BUILDER_Tenda.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Palma
        '
        Me._rdb_BUILDER_Palma.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Palma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Palma.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Palma.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Palma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Palma.Location = New System.Drawing.Point(57, 3)
        Me._rdb_BUILDER_Palma.Name = "_rdb_BUILDER_Palma"
        Me._rdb_BUILDER_Palma.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Palma.TabIndex = 1
        Me._rdb_BUILDER_Palma.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Sposta
        '
        Me._rdb_BUILDER_Sposta.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Sposta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Sposta.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Sposta.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Sposta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Sposta.Location = New System.Drawing.Point(297, 3)
        Me._rdb_BUILDER_Sposta.Name = "_rdb_BUILDER_Sposta"
        Me._rdb_BUILDER_Sposta.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Sposta.TabIndex = 7
        Me._rdb_BUILDER_Sposta.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Spento
        '
        Me._rdb_BUILDER_Spento.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Spento.BackColor = System.Drawing.Color.Blue
        Me._rdb_BUILDER_Spento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._rdb_BUILDER_Spento.Checked = True
        Me._rdb_BUILDER_Spento.ForeColor = System.Drawing.Color.White
        Me._rdb_BUILDER_Spento.Location = New System.Drawing.Point(18, 73)
        Me._rdb_BUILDER_Spento.Name = "_rdb_BUILDER_Spento"
        Me._rdb_BUILDER_Spento.Size = New System.Drawing.Size(80, 18)
        Me._rdb_BUILDER_Spento.TabIndex = 17
        Me._rdb_BUILDER_Spento.TabStop = True
        Me._rdb_BUILDER_Spento.Text = "OFF"
        Me._rdb_BUILDER_Spento.UseVisualStyleBackColor = False
        Me._rdb_BUILDER_Spento.Visible = False
        '
        '_rdb_BUILDER_Strada
        '
        Me._rdb_BUILDER_Strada.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Strada.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Strada.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Strada.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Strada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Strada.Location = New System.Drawing.Point(17, 3)
        Me._rdb_BUILDER_Strada.Name = "_rdb_BUILDER_Strada"
        Me._rdb_BUILDER_Strada.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Strada.TabIndex = 0
        Me._rdb_BUILDER_Strada.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Cancella
        '
        Me._rdb_BUILDER_Cancella.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Cancella.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Cancella.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Cancella.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Cancella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Cancella.Location = New System.Drawing.Point(257, 3)
        Me._rdb_BUILDER_Cancella.Name = "_rdb_BUILDER_Cancella"
        Me._rdb_BUILDER_Cancella.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Cancella.TabIndex = 6
        Me._rdb_BUILDER_Cancella.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Ombrellone
        '
        Me._rdb_BUILDER_Ombrellone.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Ombrellone.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Ombrellone.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Ombrellone.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Ombrellone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Ombrellone.Location = New System.Drawing.Point(97, 3)
        Me._rdb_BUILDER_Ombrellone.Name = "_rdb_BUILDER_Ombrellone"
        Me._rdb_BUILDER_Ombrellone.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Ombrellone.TabIndex = 2
        Me._rdb_BUILDER_Ombrellone.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Preconto_N
        '
        Me._btn_SELRILIA_Preconto_N.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Preconto_N.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Preconto_N.Location = New System.Drawing.Point(379, 2)
        Me._btn_SELRILIA_Preconto_N.Name = "_btn_SELRILIA_Preconto_N"
        Me._btn_SELRILIA_Preconto_N.Size = New System.Drawing.Size(40, 33)
        Me._btn_SELRILIA_Preconto_N.TabIndex = 1190
        Me._btn_SELRILIA_Preconto_N.Text = "PRECONTO"
        Me._btn_SELRILIA_Preconto_N.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Acconto_N
        '
        Me._btn_SELRILIA_Acconto_N.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Acconto_N.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Acconto_N.Location = New System.Drawing.Point(419, 2)
        Me._btn_SELRILIA_Acconto_N.LONGCLICK = CType(1000, Long)
        Me._btn_SELRILIA_Acconto_N.Name = "_btn_SELRILIA_Acconto_N"
        Me._btn_SELRILIA_Acconto_N.Size = New System.Drawing.Size(40, 33)
        Me._btn_SELRILIA_Acconto_N.TabIndex = 1189
        Me._btn_SELRILIA_Acconto_N.Text = "ACCONTO"
        Me._btn_SELRILIA_Acconto_N.UseVisualStyleBackColor = False
        '
        '_lbl_SELRILIA_PAGATO_N
        '
        Me._lbl_SELRILIA_PAGATO_N.BackColor = System.Drawing.Color.Yellow
        Me._lbl_SELRILIA_PAGATO_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_PAGATO_N.ForeColor = System.Drawing.Color.Black
        Me._lbl_SELRILIA_PAGATO_N.Location = New System.Drawing.Point(379, 3)
        Me._lbl_SELRILIA_PAGATO_N.Name = "_lbl_SELRILIA_PAGATO_N"
        Me._lbl_SELRILIA_PAGATO_N.Size = New System.Drawing.Size(80, 24)
        Me._lbl_SELRILIA_PAGATO_N.TabIndex = 1115
        Me._lbl_SELRILIA_PAGATO_N.Text = "PAGATO"
        Me._lbl_SELRILIA_PAGATO_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lbl_SELRILIA_PAGATO_N.Visible = False
        '
        '_lbl_SELRILIA_INFOCOMMAND
        '
        Me._lbl_SELRILIA_INFOCOMMAND.BackColor = System.Drawing.Color.Blue
        Me._lbl_SELRILIA_INFOCOMMAND.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_INFOCOMMAND.ForeColor = System.Drawing.Color.White
        Me._lbl_SELRILIA_INFOCOMMAND.Location = New System.Drawing.Point(725, 114)
        Me._lbl_SELRILIA_INFOCOMMAND.Name = "_lbl_SELRILIA_INFOCOMMAND"
        Me._lbl_SELRILIA_INFOCOMMAND.Size = New System.Drawing.Size(286, 62)
        Me._lbl_SELRILIA_INFOCOMMAND.TabIndex = 1070
        Me._lbl_SELRILIA_INFOCOMMAND.Text = "Ombrellone N. 1234"
        Me._lbl_SELRILIA_INFOCOMMAND.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btn_SELRILIA_Pacchetto
        '
        Me._btn_SELRILIA_Pacchetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Pacchetto.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Pacchetto.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Pacchetto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIA_Pacchetto.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Pacchetto.Location = New System.Drawing.Point(379, 36)
        Me._btn_SELRILIA_Pacchetto.Name = "_btn_SELRILIA_Pacchetto"
        Me._btn_SELRILIA_Pacchetto.Size = New System.Drawing.Size(40, 40)
        Me._btn_SELRILIA_Pacchetto.TabIndex = 1088
        Me._btn_SELRILIA_Pacchetto.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Convenzione
        '
        Me._btn_SELRILIA_Convenzione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Convenzione.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Convenzione.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Convenzione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIA_Convenzione.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Convenzione.Location = New System.Drawing.Point(419, 36)
        Me._btn_SELRILIA_Convenzione.Name = "_btn_SELRILIA_Convenzione"
        Me._btn_SELRILIA_Convenzione.Size = New System.Drawing.Size(40, 40)
        Me._btn_SELRILIA_Convenzione.TabIndex = 1089
        Me._btn_SELRILIA_Convenzione.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Ricerca
        '
        Me._btn_SELRILIA_Ricerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Ricerca.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Ricerca.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Ricerca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn_SELRILIA_Ricerca.ForeColor = System.Drawing.Color.Blue
        Me._btn_SELRILIA_Ricerca.Location = New System.Drawing.Point(466, 36)
        Me._btn_SELRILIA_Ricerca.Name = "_btn_SELRILIA_Ricerca"
        Me._btn_SELRILIA_Ricerca.Size = New System.Drawing.Size(40, 40)
        Me._btn_SELRILIA_Ricerca.TabIndex = 1085
        Me._btn_SELRILIA_Ricerca.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Elimina
        '
        Me._btn_SELRILIA_Elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Elimina.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Elimina.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Elimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn_SELRILIA_Elimina.ForeColor = System.Drawing.Color.Blue
        Me._btn_SELRILIA_Elimina.Location = New System.Drawing.Point(512, 35)
        Me._btn_SELRILIA_Elimina.Name = "_btn_SELRILIA_Elimina"
        Me._btn_SELRILIA_Elimina.Size = New System.Drawing.Size(40, 40)
        Me._btn_SELRILIA_Elimina.TabIndex = 1084
        Me._btn_SELRILIA_Elimina.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_InsAgg
        '
        Me._btn_SELRILIA_InsAgg.BackColor = System.Drawing.Color.DimGray
        Me._btn_SELRILIA_InsAgg.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_InsAgg.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_InsAgg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn_SELRILIA_InsAgg.ForeColor = System.Drawing.Color.Blue
        Me._btn_SELRILIA_InsAgg.Location = New System.Drawing.Point(512, 3)
        Me._btn_SELRILIA_InsAgg.Name = "_btn_SELRILIA_InsAgg"
        Me._btn_SELRILIA_InsAgg.Size = New System.Drawing.Size(84, 32)
        Me._btn_SELRILIA_InsAgg.TabIndex = 1083
        Me._btn_SELRILIA_InsAgg.Text = "AGGIORNA"
        Me._btn_SELRILIA_InsAgg.UseVisualStyleBackColor = False
        '
        '_lbl_SELRILIA_GIORNI_I
        '
        Me._lbl_SELRILIA_GIORNI_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_SELRILIA_GIORNI_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_GIORNI_I.ForeColor = System.Drawing.Color.White
        Me._lbl_SELRILIA_GIORNI_I.Location = New System.Drawing.Point(288, 23)
        Me._lbl_SELRILIA_GIORNI_I.Name = "_lbl_SELRILIA_GIORNI_I"
        Me._lbl_SELRILIA_GIORNI_I.Size = New System.Drawing.Size(71, 20)
        Me._lbl_SELRILIA_GIORNI_I.TabIndex = 1076
        Me._lbl_SELRILIA_GIORNI_I.Text = "365 g"
        Me._lbl_SELRILIA_GIORNI_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_SELRILIA_INFO_I
        '
        Me._lbl_SELRILIA_INFO_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_SELRILIA_INFO_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_INFO_I.ForeColor = System.Drawing.Color.White
        Me._lbl_SELRILIA_INFO_I.Location = New System.Drawing.Point(3, 44)
        Me._lbl_SELRILIA_INFO_I.LONGCLICK = CType(1000, Long)
        Me._lbl_SELRILIA_INFO_I.Name = "_lbl_SELRILIA_INFO_I"
        Me._lbl_SELRILIA_INFO_I.Size = New System.Drawing.Size(284, 30)
        Me._lbl_SELRILIA_INFO_I.TabIndex = 1075
        Me._lbl_SELRILIA_INFO_I.Text = "IMP. 1245 Mario Rossi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Omb 1,2,45,128 Ten 2,16,34"
        Me._lbl_SELRILIA_INFO_I.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_SELRILIA_AL
        '
        Me._lbl_SELRILIA_AL.BackColor = System.Drawing.Color.Blue
        Me._lbl_SELRILIA_AL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_AL.ForeColor = System.Drawing.Color.White
        Me._lbl_SELRILIA_AL.Location = New System.Drawing.Point(147, 23)
        Me._lbl_SELRILIA_AL.Name = "_lbl_SELRILIA_AL"
        Me._lbl_SELRILIA_AL.Size = New System.Drawing.Size(140, 20)
        Me._lbl_SELRILIA_AL.TabIndex = 1074
        Me._lbl_SELRILIA_AL.Text = "AL 15 Set 2015"
        Me._lbl_SELRILIA_AL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_SELRILIA_DAL
        '
        Me._lbl_SELRILIA_DAL.BackColor = System.Drawing.Color.Blue
        Me._lbl_SELRILIA_DAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_SELRILIA_DAL.ForeColor = System.Drawing.Color.White
        Me._lbl_SELRILIA_DAL.Location = New System.Drawing.Point(3, 23)
        Me._lbl_SELRILIA_DAL.Name = "_lbl_SELRILIA_DAL"
        Me._lbl_SELRILIA_DAL.Size = New System.Drawing.Size(143, 20)
        Me._lbl_SELRILIA_DAL.TabIndex = 1073
        Me._lbl_SELRILIA_DAL.Text = "DAL 31 Ago 2015"
        Me._lbl_SELRILIA_DAL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnMesePiu
        '
        Me._btnMesePiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnMesePiu.ForeColor = System.Drawing.Color.White
        Me._btnMesePiu.Location = New System.Drawing.Point(720, 47)
        Me._btnMesePiu.Name = "_btnMesePiu"
        Me._btnMesePiu.Size = New System.Drawing.Size(29, 25)
        Me._btnMesePiu.TabIndex = 1188
        Me._btnMesePiu.Text = ">"
        Me._btnMesePiu.UseVisualStyleBackColor = False
        '
        '_btnMeseMeno
        '
        Me._btnMeseMeno.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnMeseMeno.ForeColor = System.Drawing.Color.White
        Me._btnMeseMeno.Location = New System.Drawing.Point(654, 47)
        Me._btnMeseMeno.Name = "_btnMeseMeno"
        Me._btnMeseMeno.Size = New System.Drawing.Size(29, 25)
        Me._btnMeseMeno.TabIndex = 1187
        Me._btnMeseMeno.Text = "<"
        Me._btnMeseMeno.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIAPlanningGeneral
        '
        Me._btn_SELRILIAPlanningGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_SELRILIAPlanningGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIAPlanningGeneral.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIAPlanningGeneral.Location = New System.Drawing.Point(685, 47)
        Me._btn_SELRILIAPlanningGeneral.Name = "_btn_SELRILIAPlanningGeneral"
        Me._btn_SELRILIAPlanningGeneral.Size = New System.Drawing.Size(34, 25)
        Me._btn_SELRILIAPlanningGeneral.TabIndex = 1186
        Me._btn_SELRILIAPlanningGeneral.Text = "Plan"
        Me._btn_SELRILIAPlanningGeneral.UseVisualStyleBackColor = False
        '
        '_timerPcbZOOM
        '
        Me._timerPcbZOOM.Enabled = True
        '
        '_pcbPlBianca
        '
        Me._pcbPlBianca.BackColor = System.Drawing.Color.White
        Me._pcbPlBianca.BackgroundImage = CType(resources.GetObject("_pcbPlBianca.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlBianca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlBianca.Location = New System.Drawing.Point(146, 204)
        Me._pcbPlBianca.Name = "_pcbPlBianca"
        Me._pcbPlBianca.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlBianca.TabIndex = 1185
        Me._pcbPlBianca.TabStop = False
        Me._pcbPlBianca.Visible = False
        '
        '_pcbPlGrigia
        '
        Me._pcbPlGrigia.BackColor = System.Drawing.Color.White
        Me._pcbPlGrigia.BackgroundImage = CType(resources.GetObject("_pcbPlGrigia.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlGrigia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlGrigia.Location = New System.Drawing.Point(120, 204)
        Me._pcbPlGrigia.Name = "_pcbPlGrigia"
        Me._pcbPlGrigia.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlGrigia.TabIndex = 1184
        Me._pcbPlGrigia.TabStop = False
        Me._pcbPlGrigia.Visible = False
        '
        '_pcbPlBlu
        '
        Me._pcbPlBlu.BackColor = System.Drawing.Color.White
        Me._pcbPlBlu.BackgroundImage = CType(resources.GetObject("_pcbPlBlu.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlBlu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlBlu.Location = New System.Drawing.Point(94, 204)
        Me._pcbPlBlu.Name = "_pcbPlBlu"
        Me._pcbPlBlu.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlBlu.TabIndex = 1183
        Me._pcbPlBlu.TabStop = False
        Me._pcbPlBlu.Visible = False
        '
        '_pcbPlGiallo
        '
        Me._pcbPlGiallo.BackColor = System.Drawing.Color.White
        Me._pcbPlGiallo.BackgroundImage = CType(resources.GetObject("_pcbPlGiallo.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlGiallo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlGiallo.Location = New System.Drawing.Point(68, 204)
        Me._pcbPlGiallo.Name = "_pcbPlGiallo"
        Me._pcbPlGiallo.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlGiallo.TabIndex = 1182
        Me._pcbPlGiallo.TabStop = False
        Me._pcbPlGiallo.Visible = False
        '
        '_pcbPlRosso
        '
        Me._pcbPlRosso.BackColor = System.Drawing.Color.White
        Me._pcbPlRosso.BackgroundImage = CType(resources.GetObject("_pcbPlRosso.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlRosso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlRosso.Location = New System.Drawing.Point(42, 204)
        Me._pcbPlRosso.Name = "_pcbPlRosso"
        Me._pcbPlRosso.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlRosso.TabIndex = 1181
        Me._pcbPlRosso.TabStop = False
        Me._pcbPlRosso.Visible = False
        '
        '_pcbPlVerde
        '
        Me._pcbPlVerde.BackColor = System.Drawing.Color.White
        Me._pcbPlVerde.BackgroundImage = CType(resources.GetObject("_pcbPlVerde.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlVerde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlVerde.Location = New System.Drawing.Point(16, 204)
        Me._pcbPlVerde.Name = "_pcbPlVerde"
        Me._pcbPlVerde.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlVerde.TabIndex = 1180
        Me._pcbPlVerde.TabStop = False
        Me._pcbPlVerde.Visible = False
        '
        '_panEDITOR
        '
        Me._panEDITOR.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panEDITOR.Controls.Add(Me._btnChessboard)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Rinomina)
        Me._panEDITOR.Controls.Add(Me._btnChiudiEDITOR)
        Me._panEDITOR.Controls.Add(Me._btnPack)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Strada)
        Me._panEDITOR.Controls.Add(Me._btnConvenzioni)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Ombrellone)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Parcheggio)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Cancella)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Cabina)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Spento)
        Me._panEDITOR.Controls.Add(Me._btnPrezzi)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Sposta)
        Me._panEDITOR.Controls.Add(Me._btnStagioni)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Palma)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Settore_5)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Tenda)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Settore_4)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Settore_1)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Settore_3)
        Me._panEDITOR.Controls.Add(Me._rdb_BUILDER_Settore_2)
        Me._panEDITOR.Location = New System.Drawing.Point(0, 0)
        Me._panEDITOR.Name = "_panEDITOR"
        Me._panEDITOR.Size = New System.Drawing.Size(596, 94)
        Me._panEDITOR.TabIndex = 1191
        Me._panEDITOR.Visible = False
        '
        '_btnChessboard
        '
        Me._btnChessboard.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChessboard.BackgroundImage = CType(resources.GetObject("_btnChessboard.BackgroundImage"), System.Drawing.Image)
        Me._btnChessboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnChessboard.ForeColor = System.Drawing.Color.White
        Me._btnChessboard.Location = New System.Drawing.Point(537, 3)
        Me._btnChessboard.Name = "_btnChessboard"
        Me._btnChessboard.Size = New System.Drawing.Size(40, 40)
        Me._btnChessboard.TabIndex = 20
        Me._btnChessboard.UseVisualStyleBackColor = False
        '
        '_rdb_BUILDER_Rinomina
        '
        Me._rdb_BUILDER_Rinomina.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdb_BUILDER_Rinomina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rdb_BUILDER_Rinomina.BackgroundImage = CType(resources.GetObject("_rdb_BUILDER_Rinomina.BackgroundImage"), System.Drawing.Image)
        Me._rdb_BUILDER_Rinomina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdb_BUILDER_Rinomina.Location = New System.Drawing.Point(337, 3)
        Me._rdb_BUILDER_Rinomina.Name = "_rdb_BUILDER_Rinomina"
        Me._rdb_BUILDER_Rinomina.Size = New System.Drawing.Size(40, 40)
        Me._rdb_BUILDER_Rinomina.TabIndex = 19
        Me._rdb_BUILDER_Rinomina.UseVisualStyleBackColor = False
        '
        '_btnChiudiEDITOR
        '
        Me._btnChiudiEDITOR.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudiEDITOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnChiudiEDITOR.ForeColor = System.Drawing.Color.White
        Me._btnChiudiEDITOR.Location = New System.Drawing.Point(497, 49)
        Me._btnChiudiEDITOR.Name = "_btnChiudiEDITOR"
        Me._btnChiudiEDITOR.Size = New System.Drawing.Size(80, 20)
        Me._btnChiudiEDITOR.TabIndex = 18
        Me._btnChiudiEDITOR.Text = "CHIUDI"
        Me._btnChiudiEDITOR.UseVisualStyleBackColor = False
        '
        '_lblOGGI
        '
        Me._lblOGGI.BackColor = System.Drawing.Color.Blue
        Me._lblOGGI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOGGI.ForeColor = System.Drawing.Color.White
        Me._lblOGGI.Location = New System.Drawing.Point(288, 44)
        Me._lblOGGI.Name = "_lblOGGI"
        Me._lblOGGI.Size = New System.Drawing.Size(71, 30)
        Me._lblOGGI.TabIndex = 1192
        Me._lblOGGI.Text = "OGGI"
        Me._lblOGGI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btn_SELRILIA_Prenota
        '
        Me._btn_SELRILIA_Prenota.BackColor = System.Drawing.Color.DimGray
        Me._btn_SELRILIA_Prenota.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Prenota.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Prenota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIA_Prenota.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Prenota.Location = New System.Drawing.Point(512, 3)
        Me._btn_SELRILIA_Prenota.Name = "_btn_SELRILIA_Prenota"
        Me._btn_SELRILIA_Prenota.Size = New System.Drawing.Size(40, 32)
        Me._btn_SELRILIA_Prenota.TabIndex = 1193
        Me._btn_SELRILIA_Prenota.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Occupa
        '
        Me._btn_SELRILIA_Occupa.BackColor = System.Drawing.Color.DimGray
        Me._btn_SELRILIA_Occupa.BackgroundImage = CType(resources.GetObject("_btn_SELRILIA_Occupa.BackgroundImage"), System.Drawing.Image)
        Me._btn_SELRILIA_Occupa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btn_SELRILIA_Occupa.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Occupa.Location = New System.Drawing.Point(466, 2)
        Me._btn_SELRILIA_Occupa.Name = "_btn_SELRILIA_Occupa"
        Me._btn_SELRILIA_Occupa.Size = New System.Drawing.Size(40, 33)
        Me._btn_SELRILIA_Occupa.TabIndex = 1194
        Me._btn_SELRILIA_Occupa.UseVisualStyleBackColor = False
        '
        '_chkSinglePlanning
        '
        Me._chkSinglePlanning.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkSinglePlanning.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._chkSinglePlanning.ForeColor = System.Drawing.Color.White
        Me._chkSinglePlanning.Location = New System.Drawing.Point(720, 8)
        Me._chkSinglePlanning.Name = "_chkSinglePlanning"
        Me._chkSinglePlanning.Size = New System.Drawing.Size(29, 24)
        Me._chkSinglePlanning.TabIndex = 1195
        Me._chkSinglePlanning.Text = "*"
        Me._chkSinglePlanning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkSinglePlanning.UseVisualStyleBackColor = False
        '
        '_timerWebListener
        '
        Me._timerWebListener.Interval = 1200
        '
        '_timerWebResponder
        '
        Me._timerWebResponder.Interval = 1200
        '
        '_rtbOUTPUT
        '
        Me._rtbOUTPUT.BackColor = System.Drawing.Color.Blue
        Me._rtbOUTPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rtbOUTPUT.ForeColor = System.Drawing.Color.White
        Me._rtbOUTPUT.Location = New System.Drawing.Point(40, 2)
        Me._rtbOUTPUT.Name = "_rtbOUTPUT"
        Me._rtbOUTPUT.Size = New System.Drawing.Size(584, 76)
        Me._rtbOUTPUT.TabIndex = 1196
        Me._rtbOUTPUT.Text = ""
        Me._rtbOUTPUT.Visible = False
        '
        '_btn_SELRILIA_Mappa1
        '
        Me._btn_SELRILIA_Mappa1.BackColor = System.Drawing.Color.Yellow
        Me._btn_SELRILIA_Mappa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_SELRILIA_Mappa1.ForeColor = System.Drawing.Color.Black
        Me._btn_SELRILIA_Mappa1.Location = New System.Drawing.Point(2, 1)
        Me._btn_SELRILIA_Mappa1.Name = "_btn_SELRILIA_Mappa1"
        Me._btn_SELRILIA_Mappa1.Size = New System.Drawing.Size(88, 21)
        Me._btn_SELRILIA_Mappa1.TabIndex = 1198
        Me._btn_SELRILIA_Mappa1.Text = "MAPPA 1"
        Me._btn_SELRILIA_Mappa1.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Mappa2
        '
        Me._btn_SELRILIA_Mappa2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Mappa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_SELRILIA_Mappa2.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Mappa2.Location = New System.Drawing.Point(92, 1)
        Me._btn_SELRILIA_Mappa2.Name = "_btn_SELRILIA_Mappa2"
        Me._btn_SELRILIA_Mappa2.Size = New System.Drawing.Size(88, 21)
        Me._btn_SELRILIA_Mappa2.TabIndex = 1199
        Me._btn_SELRILIA_Mappa2.Text = "MAPPA 2"
        Me._btn_SELRILIA_Mappa2.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Mappa3
        '
        Me._btn_SELRILIA_Mappa3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Mappa3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_SELRILIA_Mappa3.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Mappa3.Location = New System.Drawing.Point(182, 1)
        Me._btn_SELRILIA_Mappa3.Name = "_btn_SELRILIA_Mappa3"
        Me._btn_SELRILIA_Mappa3.Size = New System.Drawing.Size(88, 21)
        Me._btn_SELRILIA_Mappa3.TabIndex = 1200
        Me._btn_SELRILIA_Mappa3.Text = "MAPPA 3"
        Me._btn_SELRILIA_Mappa3.UseVisualStyleBackColor = False
        '
        '_btn_SELRILIA_Mappa4
        '
        Me._btn_SELRILIA_Mappa4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_SELRILIA_Mappa4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_SELRILIA_Mappa4.ForeColor = System.Drawing.Color.White
        Me._btn_SELRILIA_Mappa4.Location = New System.Drawing.Point(272, 1)
        Me._btn_SELRILIA_Mappa4.Name = "_btn_SELRILIA_Mappa4"
        Me._btn_SELRILIA_Mappa4.Size = New System.Drawing.Size(88, 21)
        Me._btn_SELRILIA_Mappa4.TabIndex = 1201
        Me._btn_SELRILIA_Mappa4.Text = "MAPPA 4"
        Me._btn_SELRILIA_Mappa4.UseVisualStyleBackColor = False
        '
        '_pbp_SelriliaStampe
        '
        Me._pbp_SelriliaStampe.BackColor = System.Drawing.Color.Transparent
        Me._pbp_SelriliaStampe.BackgroundImage = CType(resources.GetObject("_pbp_SelriliaStampe.BackgroundImage"), System.Drawing.Image)
        Me._pbp_SelriliaStampe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_SelriliaStampe.CODE = ""
        Me._pbp_SelriliaStampe.DisableImage = CType(resources.GetObject("_pbp_SelriliaStampe.DisableImage"), System.Drawing.Image)
        Me._pbp_SelriliaStampe.Location = New System.Drawing.Point(852, 3)
        Me._pbp_SelriliaStampe.MouseClickImage = CType(resources.GetObject("_pbp_SelriliaStampe.MouseClickImage"), System.Drawing.Image)
        Me._pbp_SelriliaStampe.MouseHoverImage = CType(resources.GetObject("_pbp_SelriliaStampe.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_SelriliaStampe.Name = "_pbp_SelriliaStampe"
        Me._pbp_SelriliaStampe.Size = New System.Drawing.Size(80, 70)
        Me._pbp_SelriliaStampe.TabIndex = 1105
        Me._pbp_SelriliaStampe.TabStop = False
        '
        '_ppb_SelriliaExit
        '
        Me._ppb_SelriliaExit.BackColor = System.Drawing.Color.Transparent
        Me._ppb_SelriliaExit.BackgroundImage = CType(resources.GetObject("_ppb_SelriliaExit.BackgroundImage"), System.Drawing.Image)
        Me._ppb_SelriliaExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ppb_SelriliaExit.CODE = ""
        Me._ppb_SelriliaExit.DisableImage = CType(resources.GetObject("_ppb_SelriliaExit.DisableImage"), System.Drawing.Image)
        Me._ppb_SelriliaExit.Location = New System.Drawing.Point(767, 3)
        Me._ppb_SelriliaExit.MouseClickImage = CType(resources.GetObject("_ppb_SelriliaExit.MouseClickImage"), System.Drawing.Image)
        Me._ppb_SelriliaExit.MouseHoverImage = CType(resources.GetObject("_ppb_SelriliaExit.MouseHoverImage"), System.Drawing.Image)
        Me._ppb_SelriliaExit.Name = "_ppb_SelriliaExit"
        Me._ppb_SelriliaExit.Size = New System.Drawing.Size(80, 70)
        Me._ppb_SelriliaExit.TabIndex = 1104
        Me._ppb_SelriliaExit.TabStop = False
        '
        '_pbp_SelriliaLogin
        '
        Me._pbp_SelriliaLogin.BackColor = System.Drawing.Color.Transparent
        Me._pbp_SelriliaLogin.BackgroundImage = CType(resources.GetObject("_pbp_SelriliaLogin.BackgroundImage"), System.Drawing.Image)
        Me._pbp_SelriliaLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_SelriliaLogin.CODE = ""
        Me._pbp_SelriliaLogin.DisableImage = CType(resources.GetObject("_pbp_SelriliaLogin.DisableImage"), System.Drawing.Image)
        Me._pbp_SelriliaLogin.Location = New System.Drawing.Point(937, 3)
        Me._pbp_SelriliaLogin.MouseClickImage = CType(resources.GetObject("_pbp_SelriliaLogin.MouseClickImage"), System.Drawing.Image)
        Me._pbp_SelriliaLogin.MouseHoverImage = CType(resources.GetObject("_pbp_SelriliaLogin.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_SelriliaLogin.Name = "_pbp_SelriliaLogin"
        Me._pbp_SelriliaLogin.Size = New System.Drawing.Size(80, 70)
        Me._pbp_SelriliaLogin.TabIndex = 1103
        Me._pbp_SelriliaLogin.TabStop = False
        '
        'Z030_SELRILIA_Console
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._rtbOUTPUT)
        Me.Controls.Add(Me._panEDITOR)
        Me.Controls.Add(Me._btn_SELRILIA_Mappa4)
        Me.Controls.Add(Me._btn_SELRILIA_Mappa3)
        Me.Controls.Add(Me._btn_SELRILIA_Mappa2)
        Me.Controls.Add(Me._btn_SELRILIA_Mappa1)
        Me.Controls.Add(Me._lbl_SELRILIA_PAGATO_N)
        Me.Controls.Add(Me._chkSinglePlanning)
        Me.Controls.Add(Me._btn_SELRILIA_Occupa)
        Me.Controls.Add(Me._btn_SELRILIA_Prenota)
        Me.Controls.Add(Me._lblOGGI)
        Me.Controls.Add(Me._lbl_SELRILIA_INFOCOMMAND)
        Me.Controls.Add(Me._btn_SELRILIA_Preconto_N)
        Me.Controls.Add(Me._btn_SELRILIA_Acconto_N)
        Me.Controls.Add(Me._btn_SELRILIA_Pacchetto)
        Me.Controls.Add(Me._pcbPlBianca)
        Me.Controls.Add(Me._btn_SELRILIA_Convenzione)
        Me.Controls.Add(Me._pcbPlGrigia)
        Me.Controls.Add(Me._btn_SELRILIA_Ricerca)
        Me.Controls.Add(Me._btnMesePiu)
        Me.Controls.Add(Me._btn_SELRILIA_Elimina)
        Me.Controls.Add(Me._pcbPlBlu)
        Me.Controls.Add(Me._btn_SELRILIA_InsAgg)
        Me.Controls.Add(Me._btnMeseMeno)
        Me.Controls.Add(Me._lbl_SELRILIA_GIORNI_I)
        Me.Controls.Add(Me._pcbPlGiallo)
        Me.Controls.Add(Me._lbl_SELRILIA_INFO_I)
        Me.Controls.Add(Me._btn_SELRILIAPlanningGeneral)
        Me.Controls.Add(Me._lbl_SELRILIA_AL)
        Me.Controls.Add(Me._pcbPlRosso)
        Me.Controls.Add(Me._lbl_SELRILIA_DAL)
        Me.Controls.Add(Me._pcbPlVerde)
        Me.Controls.Add(Me._lbl_EGE_INIT)
        Me.Controls.Add(Me._pcbZOOM)
        Me.Controls.Add(Me._btnPcbZOOMPiu)
        Me.Controls.Add(Me._btnPcbZOOMN)
        Me.Controls.Add(Me._btnPcbZOOMP)
        Me.Controls.Add(Me._btn_SELRILIA_Normal)
        Me.Controls.Add(Me._btn_SELRILIA_Impegni)
        Me.Controls.Add(Me._btn_SELRILIA_Editor)
        Me.Controls.Add(Me._pbp_SelriliaStampe)
        Me.Controls.Add(Me._ppb_SelriliaExit)
        Me.Controls.Add(Me._pbp_SelriliaLogin)
        Me.Name = "Z030_SELRILIA_Console"
        Me.Size = New System.Drawing.Size(1024, 180)
        CType(Me._pcbZOOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlBianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlGrigia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlBlu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlGiallo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlRosso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlVerde, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panEDITOR.ResumeLayout(False)
        CType(Me._pbp_SelriliaStampe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ppb_SelriliaExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_SelriliaLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
