Partial Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z130_EXCELSIOR_Console))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._btn_ExcelsiorPlanningGeneral = New System.Windows.Forms.Button()
        Me._lbl_Cover_Dx = New System.Windows.Forms.Label()
        Me._btn_Excelsior_Normal = New System.Windows.Forms.Button()
        Me._btn_Excelsior_Impegni = New System.Windows.Forms.Button()
        Me._btn_Excelsior_Editor = New System.Windows.Forms.Button()
        Me._lbl_Cover_Sx = New System.Windows.Forms.Label()
        Me._tbc_Excelsior = New System.Windows.Forms.TabControl()
        Me._tbp_Excelsior_Normal = New System.Windows.Forms.TabPage()
        Me._lbl_Excelsior_PAGATO_N = New System.Windows.Forms.Label()
        Me._btn_Excelsior_Concludi_N = New System.Windows.Forms.Button()
        Me._btn_Excelsior_AlConto_N = New System.Windows.Forms.Button()
        Me._btn_Excelsior_Occupa_N = New System.Windows.Forms.Button()
        Me._lbl_Excelsior_STATO_N = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_INFO_N = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_GIORNI_N = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_AL_N = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_DAL_N = New System.Windows.Forms.Label()
        Me._tbp_Excelsior_Impegni = New System.Windows.Forms.TabPage()
        Me._btn_Excelsior_Elimina_I = New System.Windows.Forms.Button()
        Me._btn_Excelsior_InsAgg_I = New System.Windows.Forms.Button()
        Me._lbl_Excelsior_STATO_I = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_GIORNI_I = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_INFO_I = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_AL_I = New System.Windows.Forms.Label()
        Me._lbl_Excelsior_DAL_I = New System.Windows.Forms.Label()
        Me._tbp_Excelsior_Editor = New System.Windows.Forms.TabPage()
        Me._btnStanzaTipoN = New System.Windows.Forms.Button()
        Me._btnStanzaTipo5 = New System.Windows.Forms.Button()
        Me._btnStanzaTipo4 = New System.Windows.Forms.Button()
        Me._btnStanzaTipo3 = New System.Windows.Forms.Button()
        Me._btnStanzaTipo2 = New System.Windows.Forms.Button()
        Me._btnStanzaTipo1 = New System.Windows.Forms.Button()
        Me.BTN001 = New System.Windows.Forms.Button()
        Me.BTN002 = New System.Windows.Forms.Button()
        Me.BTN003 = New System.Windows.Forms.Button()
        Me.BTN004 = New System.Windows.Forms.Button()
        Me.BTN005 = New System.Windows.Forms.Button()
        Me.BTN006 = New System.Windows.Forms.Button()
        Me.BTN007 = New System.Windows.Forms.Button()
        Me.BTN008 = New System.Windows.Forms.Button()
        Me.BTN009 = New System.Windows.Forms.Button()
        Me.BTN010 = New System.Windows.Forms.Button()
        Me.BTN011 = New System.Windows.Forms.Button()
        Me.BTN012 = New System.Windows.Forms.Button()
        Me.BTN013 = New System.Windows.Forms.Button()
        Me.BTN014 = New System.Windows.Forms.Button()
        Me.BTN015 = New System.Windows.Forms.Button()
        Me.BTN016 = New System.Windows.Forms.Button()
        Me.BTN017 = New System.Windows.Forms.Button()
        Me.BTN018 = New System.Windows.Forms.Button()
        Me.BTN019 = New System.Windows.Forms.Button()
        Me.BTN020 = New System.Windows.Forms.Button()
        Me.BTN021 = New System.Windows.Forms.Button()
        Me.BTN022 = New System.Windows.Forms.Button()
        Me.BTN023 = New System.Windows.Forms.Button()
        Me.BTN024 = New System.Windows.Forms.Button()
        Me.BTN025 = New System.Windows.Forms.Button()
        Me.BTN026 = New System.Windows.Forms.Button()
        Me.BTN027 = New System.Windows.Forms.Button()
        Me.BTN028 = New System.Windows.Forms.Button()
        Me.BTN029 = New System.Windows.Forms.Button()
        Me.BTN030 = New System.Windows.Forms.Button()
        Me.BTN031 = New System.Windows.Forms.Button()
        Me.BTN032 = New System.Windows.Forms.Button()
        Me.BTN033 = New System.Windows.Forms.Button()
        Me.BTN034 = New System.Windows.Forms.Button()
        Me.BTN035 = New System.Windows.Forms.Button()
        Me.BTN036 = New System.Windows.Forms.Button()
        Me.BTN037 = New System.Windows.Forms.Button()
        Me.BTN038 = New System.Windows.Forms.Button()
        Me.BTN039 = New System.Windows.Forms.Button()
        Me.BTN040 = New System.Windows.Forms.Button()
        Me.BTN041 = New System.Windows.Forms.Button()
        Me.BTN042 = New System.Windows.Forms.Button()
        Me.BTN043 = New System.Windows.Forms.Button()
        Me.BTN044 = New System.Windows.Forms.Button()
        Me.BTN045 = New System.Windows.Forms.Button()
        Me.BTN046 = New System.Windows.Forms.Button()
        Me.BTN047 = New System.Windows.Forms.Button()
        Me.BTN048 = New System.Windows.Forms.Button()
        Me.BTN049 = New System.Windows.Forms.Button()
        Me.BTN050 = New System.Windows.Forms.Button()
        Me._lbl_Cover_Up = New System.Windows.Forms.Label()
        Me._lblDesc01 = New System.Windows.Forms.Label()
        Me._lblDesc02 = New System.Windows.Forms.Label()
        Me._lblDesc03 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._pcb01 = New System.Windows.Forms.PictureBox()
        Me._pcb02 = New System.Windows.Forms.PictureBox()
        Me._pcb03 = New System.Windows.Forms.PictureBox()
        Me._pcb04 = New System.Windows.Forms.PictureBox()
        Me._pcb05 = New System.Windows.Forms.PictureBox()
        Me._timerSELEZIONE = New System.Windows.Forms.Timer(Me.components)
        Me._dgvPlanning = New System.Windows.Forms.DataGridView()
        Me.Col00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col01 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col02 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col03 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col04 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col05 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col06 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col07 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col08 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col09 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col10 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col11 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col12 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col13 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col14 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col15 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col16 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col17 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col18 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col19 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col20 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col21 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col22 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col23 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col24 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col25 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col26 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col27 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col28 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col29 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col30 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col31 = New System.Windows.Forms.DataGridViewImageColumn()
        Me._pcbPlVerde = New System.Windows.Forms.PictureBox()
        Me._pcbPlRosso = New System.Windows.Forms.PictureBox()
        Me._pcbPlGiallo = New System.Windows.Forms.PictureBox()
        Me._pcbPlBlu = New System.Windows.Forms.PictureBox()
        Me._pcbPlGrigia = New System.Windows.Forms.PictureBox()
        Me._pcbPlBianca = New System.Windows.Forms.PictureBox()
        Me._dgvPlanningGeneral = New System.Windows.Forms.DataGridView()
        Me.DataGridViewColonnaOrigine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn8 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn9 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn10 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn11 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn12 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn13 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn14 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn15 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn16 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn17 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn18 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn19 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn20 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn21 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn22 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn23 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn24 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn25 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn26 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn27 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn28 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn29 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn30 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn31 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._pbp_ExcelsiorStampe = New Retail.PictureBoxPlus()
        Me._pbp_ExcelsiorExit = New Retail.PictureBoxPlus()
        Me._pbp_ExcelsiorLogin = New Retail.PictureBoxPlus()
        Me._btnMeseMeno = New System.Windows.Forms.Button()
        Me._btnMesePiu = New System.Windows.Forms.Button()
        Me._tbc_Excelsior.SuspendLayout()
        Me._tbp_Excelsior_Normal.SuspendLayout()
        Me._tbp_Excelsior_Impegni.SuspendLayout()
        Me._tbp_Excelsior_Editor.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvPlanning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlRosso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlGiallo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlBlu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlGrigia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbPlBianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvPlanningGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_ExcelsiorStampe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_ExcelsiorExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_ExcelsiorLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btn_ExcelsiorPlanningGeneral
        '
        Me._btn_ExcelsiorPlanningGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_ExcelsiorPlanningGeneral.ForeColor = System.Drawing.Color.White
        Me._btn_ExcelsiorPlanningGeneral.Location = New System.Drawing.Point(634, 657)
        Me._btn_ExcelsiorPlanningGeneral.Name = "_btn_ExcelsiorPlanningGeneral"
        Me._btn_ExcelsiorPlanningGeneral.Size = New System.Drawing.Size(85, 49)
        Me._btn_ExcelsiorPlanningGeneral.TabIndex = 1112
        Me._btn_ExcelsiorPlanningGeneral.Text = "PLANNING"
        Me._btn_ExcelsiorPlanningGeneral.UseVisualStyleBackColor = False
        '
        '_lbl_Cover_Dx
        '
        Me._lbl_Cover_Dx.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl_Cover_Dx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Cover_Dx.ForeColor = System.Drawing.Color.White
        Me._lbl_Cover_Dx.Location = New System.Drawing.Point(594, 613)
        Me._lbl_Cover_Dx.Name = "_lbl_Cover_Dx"
        Me._lbl_Cover_Dx.Size = New System.Drawing.Size(32, 151)
        Me._lbl_Cover_Dx.TabIndex = 1121
        Me._lbl_Cover_Dx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btn_Excelsior_Normal
        '
        Me._btn_Excelsior_Normal.BackColor = System.Drawing.Color.Blue
        Me._btn_Excelsior_Normal.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Normal.Location = New System.Drawing.Point(1, 661)
        Me._btn_Excelsior_Normal.Name = "_btn_Excelsior_Normal"
        Me._btn_Excelsior_Normal.Size = New System.Drawing.Size(84, 25)
        Me._btn_Excelsior_Normal.TabIndex = 1119
        Me._btn_Excelsior_Normal.Text = "HOME"
        Me._btn_Excelsior_Normal.UseVisualStyleBackColor = False
        '
        '_btn_Excelsior_Impegni
        '
        Me._btn_Excelsior_Impegni.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_Impegni.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Impegni.Location = New System.Drawing.Point(1, 687)
        Me._btn_Excelsior_Impegni.Name = "_btn_Excelsior_Impegni"
        Me._btn_Excelsior_Impegni.Size = New System.Drawing.Size(84, 25)
        Me._btn_Excelsior_Impegni.TabIndex = 1118
        Me._btn_Excelsior_Impegni.Text = "IMPEGNI"
        Me._btn_Excelsior_Impegni.UseVisualStyleBackColor = False
        '
        '_btn_Excelsior_Editor
        '
        Me._btn_Excelsior_Editor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_Editor.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Editor.Location = New System.Drawing.Point(1, 713)
        Me._btn_Excelsior_Editor.Name = "_btn_Excelsior_Editor"
        Me._btn_Excelsior_Editor.Size = New System.Drawing.Size(84, 25)
        Me._btn_Excelsior_Editor.TabIndex = 1117
        Me._btn_Excelsior_Editor.Text = "EDITOR"
        Me._btn_Excelsior_Editor.UseVisualStyleBackColor = False
        '
        '_lbl_Cover_Sx
        '
        Me._lbl_Cover_Sx.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl_Cover_Sx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Cover_Sx.ForeColor = System.Drawing.Color.White
        Me._lbl_Cover_Sx.Location = New System.Drawing.Point(21, 613)
        Me._lbl_Cover_Sx.Name = "_lbl_Cover_Sx"
        Me._lbl_Cover_Sx.Size = New System.Drawing.Size(72, 153)
        Me._lbl_Cover_Sx.TabIndex = 1120
        Me._lbl_Cover_Sx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tbc_Excelsior
        '
        Me._tbc_Excelsior.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me._tbc_Excelsior.Controls.Add(Me._tbp_Excelsior_Normal)
        Me._tbc_Excelsior.Controls.Add(Me._tbp_Excelsior_Impegni)
        Me._tbc_Excelsior.Controls.Add(Me._tbp_Excelsior_Editor)
        Me._tbc_Excelsior.Location = New System.Drawing.Point(87, 631)
        Me._tbc_Excelsior.Name = "_tbc_Excelsior"
        Me._tbc_Excelsior.SelectedIndex = 0
        Me._tbc_Excelsior.Size = New System.Drawing.Size(513, 124)
        Me._tbc_Excelsior.TabIndex = 1116
        '
        '_tbp_Excelsior_Normal
        '
        Me._tbp_Excelsior_Normal.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_PAGATO_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._btn_Excelsior_Concludi_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._btn_Excelsior_AlConto_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._btn_Excelsior_Occupa_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_STATO_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_INFO_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_GIORNI_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_AL_N)
        Me._tbp_Excelsior_Normal.Controls.Add(Me._lbl_Excelsior_DAL_N)
        Me._tbp_Excelsior_Normal.Location = New System.Drawing.Point(4, 25)
        Me._tbp_Excelsior_Normal.Name = "_tbp_Excelsior_Normal"
        Me._tbp_Excelsior_Normal.Padding = New System.Windows.Forms.Padding(3)
        Me._tbp_Excelsior_Normal.Size = New System.Drawing.Size(505, 95)
        Me._tbp_Excelsior_Normal.TabIndex = 0
        Me._tbp_Excelsior_Normal.Text = "NORMAL"
        Me._tbp_Excelsior_Normal.UseVisualStyleBackColor = True
        '
        '_lbl_Excelsior_PAGATO_N
        '
        Me._lbl_Excelsior_PAGATO_N.BackColor = System.Drawing.Color.Yellow
        Me._lbl_Excelsior_PAGATO_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_PAGATO_N.ForeColor = System.Drawing.Color.Black
        Me._lbl_Excelsior_PAGATO_N.Location = New System.Drawing.Point(395, 30)
        Me._lbl_Excelsior_PAGATO_N.Name = "_lbl_Excelsior_PAGATO_N"
        Me._lbl_Excelsior_PAGATO_N.Size = New System.Drawing.Size(91, 21)
        Me._lbl_Excelsior_PAGATO_N.TabIndex = 1115
        Me._lbl_Excelsior_PAGATO_N.Text = "PAGATO"
        Me._lbl_Excelsior_PAGATO_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lbl_Excelsior_PAGATO_N.Visible = False
        '
        '_btn_Excelsior_Concludi_N
        '
        Me._btn_Excelsior_Concludi_N.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_Concludi_N.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Concludi_N.Location = New System.Drawing.Point(393, 54)
        Me._btn_Excelsior_Concludi_N.Name = "_btn_Excelsior_Concludi_N"
        Me._btn_Excelsior_Concludi_N.Size = New System.Drawing.Size(95, 25)
        Me._btn_Excelsior_Concludi_N.TabIndex = 1114
        Me._btn_Excelsior_Concludi_N.Text = "CONCLUDI"
        Me._btn_Excelsior_Concludi_N.UseVisualStyleBackColor = False
        Me._btn_Excelsior_Concludi_N.Visible = False
        '
        '_btn_Excelsior_AlConto_N
        '
        Me._btn_Excelsior_AlConto_N.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_AlConto_N.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_AlConto_N.Location = New System.Drawing.Point(393, 28)
        Me._btn_Excelsior_AlConto_N.Name = "_btn_Excelsior_AlConto_N"
        Me._btn_Excelsior_AlConto_N.Size = New System.Drawing.Size(95, 25)
        Me._btn_Excelsior_AlConto_N.TabIndex = 1113
        Me._btn_Excelsior_AlConto_N.Text = "AL CONTO..."
        Me._btn_Excelsior_AlConto_N.UseVisualStyleBackColor = False
        Me._btn_Excelsior_AlConto_N.Visible = False
        '
        '_btn_Excelsior_Occupa_N
        '
        Me._btn_Excelsior_Occupa_N.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_Occupa_N.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Occupa_N.Location = New System.Drawing.Point(393, 2)
        Me._btn_Excelsior_Occupa_N.Name = "_btn_Excelsior_Occupa_N"
        Me._btn_Excelsior_Occupa_N.Size = New System.Drawing.Size(95, 25)
        Me._btn_Excelsior_Occupa_N.TabIndex = 1114
        Me._btn_Excelsior_Occupa_N.Text = "OCCUPA"
        Me._btn_Excelsior_Occupa_N.UseVisualStyleBackColor = False
        Me._btn_Excelsior_Occupa_N.Visible = False
        '
        '_lbl_Excelsior_STATO_N
        '
        Me._lbl_Excelsior_STATO_N.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_STATO_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_STATO_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_STATO_N.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_STATO_N.Location = New System.Drawing.Point(288, 40)
        Me._lbl_Excelsior_STATO_N.Name = "_lbl_Excelsior_STATO_N"
        Me._lbl_Excelsior_STATO_N.Size = New System.Drawing.Size(94, 37)
        Me._lbl_Excelsior_STATO_N.TabIndex = 1072
        Me._lbl_Excelsior_STATO_N.Text = "OCCUPATO"
        Me._lbl_Excelsior_STATO_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_INFO_N
        '
        Me._lbl_Excelsior_INFO_N.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_INFO_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_INFO_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_INFO_N.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_INFO_N.Location = New System.Drawing.Point(-1, 40)
        Me._lbl_Excelsior_INFO_N.Name = "_lbl_Excelsior_INFO_N"
        Me._lbl_Excelsior_INFO_N.Size = New System.Drawing.Size(292, 37)
        Me._lbl_Excelsior_INFO_N.TabIndex = 1070
        Me._lbl_Excelsior_INFO_N.Text = "Ombrellone N. 1234"
        Me._lbl_Excelsior_INFO_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_GIORNI_N
        '
        Me._lbl_Excelsior_GIORNI_N.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_GIORNI_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_GIORNI_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_GIORNI_N.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_GIORNI_N.Location = New System.Drawing.Point(288, 4)
        Me._lbl_Excelsior_GIORNI_N.Name = "_lbl_Excelsior_GIORNI_N"
        Me._lbl_Excelsior_GIORNI_N.Size = New System.Drawing.Size(94, 37)
        Me._lbl_Excelsior_GIORNI_N.TabIndex = 1071
        Me._lbl_Excelsior_GIORNI_N.Text = "15 g"
        Me._lbl_Excelsior_GIORNI_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_AL_N
        '
        Me._lbl_Excelsior_AL_N.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_AL_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_AL_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_AL_N.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_AL_N.Location = New System.Drawing.Point(145, 4)
        Me._lbl_Excelsior_AL_N.Name = "_lbl_Excelsior_AL_N"
        Me._lbl_Excelsior_AL_N.Size = New System.Drawing.Size(146, 37)
        Me._lbl_Excelsior_AL_N.TabIndex = 1069
        Me._lbl_Excelsior_AL_N.Text = "AL 15 Set 2015"
        Me._lbl_Excelsior_AL_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_DAL_N
        '
        Me._lbl_Excelsior_DAL_N.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_DAL_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_DAL_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_DAL_N.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_DAL_N.Location = New System.Drawing.Point(-1, 4)
        Me._lbl_Excelsior_DAL_N.Name = "_lbl_Excelsior_DAL_N"
        Me._lbl_Excelsior_DAL_N.Size = New System.Drawing.Size(146, 37)
        Me._lbl_Excelsior_DAL_N.TabIndex = 1067
        Me._lbl_Excelsior_DAL_N.Text = "DAL 31 Ago 2015"
        Me._lbl_Excelsior_DAL_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tbp_Excelsior_Impegni
        '
        Me._tbp_Excelsior_Impegni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._btn_Excelsior_Elimina_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._btn_Excelsior_InsAgg_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._lbl_Excelsior_STATO_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._lbl_Excelsior_GIORNI_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._lbl_Excelsior_INFO_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._lbl_Excelsior_AL_I)
        Me._tbp_Excelsior_Impegni.Controls.Add(Me._lbl_Excelsior_DAL_I)
        Me._tbp_Excelsior_Impegni.Location = New System.Drawing.Point(4, 25)
        Me._tbp_Excelsior_Impegni.Name = "_tbp_Excelsior_Impegni"
        Me._tbp_Excelsior_Impegni.Padding = New System.Windows.Forms.Padding(3)
        Me._tbp_Excelsior_Impegni.Size = New System.Drawing.Size(505, 95)
        Me._tbp_Excelsior_Impegni.TabIndex = 1
        Me._tbp_Excelsior_Impegni.Text = "IMPEGNI"
        Me._tbp_Excelsior_Impegni.UseVisualStyleBackColor = True
        '
        '_btn_Excelsior_Elimina_I
        '
        Me._btn_Excelsior_Elimina_I.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_Elimina_I.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_Elimina_I.Location = New System.Drawing.Point(393, 54)
        Me._btn_Excelsior_Elimina_I.Name = "_btn_Excelsior_Elimina_I"
        Me._btn_Excelsior_Elimina_I.Size = New System.Drawing.Size(95, 25)
        Me._btn_Excelsior_Elimina_I.TabIndex = 1084
        Me._btn_Excelsior_Elimina_I.Text = "ELIMINA"
        Me._btn_Excelsior_Elimina_I.UseVisualStyleBackColor = False
        '
        '_btn_Excelsior_InsAgg_I
        '
        Me._btn_Excelsior_InsAgg_I.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btn_Excelsior_InsAgg_I.ForeColor = System.Drawing.Color.White
        Me._btn_Excelsior_InsAgg_I.Location = New System.Drawing.Point(393, 28)
        Me._btn_Excelsior_InsAgg_I.Name = "_btn_Excelsior_InsAgg_I"
        Me._btn_Excelsior_InsAgg_I.Size = New System.Drawing.Size(95, 25)
        Me._btn_Excelsior_InsAgg_I.TabIndex = 1083
        Me._btn_Excelsior_InsAgg_I.Text = "INSERISCI"
        Me._btn_Excelsior_InsAgg_I.UseVisualStyleBackColor = False
        '
        '_lbl_Excelsior_STATO_I
        '
        Me._lbl_Excelsior_STATO_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_STATO_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_STATO_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_STATO_I.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_STATO_I.Location = New System.Drawing.Point(288, 40)
        Me._lbl_Excelsior_STATO_I.Name = "_lbl_Excelsior_STATO_I"
        Me._lbl_Excelsior_STATO_I.Size = New System.Drawing.Size(94, 37)
        Me._lbl_Excelsior_STATO_I.TabIndex = 1077
        Me._lbl_Excelsior_STATO_I.Text = "ARRIVATO"
        Me._lbl_Excelsior_STATO_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_GIORNI_I
        '
        Me._lbl_Excelsior_GIORNI_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_GIORNI_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_GIORNI_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_GIORNI_I.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_GIORNI_I.Location = New System.Drawing.Point(288, 4)
        Me._lbl_Excelsior_GIORNI_I.Name = "_lbl_Excelsior_GIORNI_I"
        Me._lbl_Excelsior_GIORNI_I.Size = New System.Drawing.Size(94, 37)
        Me._lbl_Excelsior_GIORNI_I.TabIndex = 1076
        Me._lbl_Excelsior_GIORNI_I.Text = "15 g"
        Me._lbl_Excelsior_GIORNI_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_INFO_I
        '
        Me._lbl_Excelsior_INFO_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_INFO_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_INFO_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_INFO_I.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_INFO_I.Location = New System.Drawing.Point(-1, 40)
        Me._lbl_Excelsior_INFO_I.Name = "_lbl_Excelsior_INFO_I"
        Me._lbl_Excelsior_INFO_I.Size = New System.Drawing.Size(292, 37)
        Me._lbl_Excelsior_INFO_I.TabIndex = 1075
        Me._lbl_Excelsior_INFO_I.Text = "IMP. 1245 Mario Rossi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Omb 1"& _ 
    ",2,45,128 Ten 2,16,34"
        Me._lbl_Excelsior_INFO_I.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Excelsior_AL_I
        '
        Me._lbl_Excelsior_AL_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_AL_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_AL_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_AL_I.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_AL_I.Location = New System.Drawing.Point(145, 4)
        Me._lbl_Excelsior_AL_I.Name = "_lbl_Excelsior_AL_I"
        Me._lbl_Excelsior_AL_I.Size = New System.Drawing.Size(146, 37)
        Me._lbl_Excelsior_AL_I.TabIndex = 1074
        Me._lbl_Excelsior_AL_I.Text = "AL 15 Set 2015"
        Me._lbl_Excelsior_AL_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_Excelsior_DAL_I
        '
        Me._lbl_Excelsior_DAL_I.BackColor = System.Drawing.Color.Blue
        Me._lbl_Excelsior_DAL_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_Excelsior_DAL_I.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Excelsior_DAL_I.ForeColor = System.Drawing.Color.White
        Me._lbl_Excelsior_DAL_I.Location = New System.Drawing.Point(-1, 4)
        Me._lbl_Excelsior_DAL_I.Name = "_lbl_Excelsior_DAL_I"
        Me._lbl_Excelsior_DAL_I.Size = New System.Drawing.Size(146, 37)
        Me._lbl_Excelsior_DAL_I.TabIndex = 1073
        Me._lbl_Excelsior_DAL_I.Text = "DAL 31 Ago 2015"
        Me._lbl_Excelsior_DAL_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tbp_Excelsior_Editor
        '
        Me._tbp_Excelsior_Editor.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipoN)
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipo5)
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipo4)
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipo3)
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipo2)
        Me._tbp_Excelsior_Editor.Controls.Add(Me._btnStanzaTipo1)
        Me._tbp_Excelsior_Editor.Location = New System.Drawing.Point(4, 25)
        Me._tbp_Excelsior_Editor.Name = "_tbp_Excelsior_Editor"
        Me._tbp_Excelsior_Editor.Size = New System.Drawing.Size(505, 95)
        Me._tbp_Excelsior_Editor.TabIndex = 2
        Me._tbp_Excelsior_Editor.Text = "EDITOR"
        Me._tbp_Excelsior_Editor.UseVisualStyleBackColor = True
        '
        '_btnStanzaTipoN
        '
        Me._btnStanzaTipoN.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipoN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipoN.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipoN.Location = New System.Drawing.Point(388, 18)
        Me._btnStanzaTipoN.Name = "_btnStanzaTipoN"
        Me._btnStanzaTipoN.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipoN.TabIndex = 1098
        Me._btnStanzaTipoN.Text = "Nessuna"
        Me._btnStanzaTipoN.UseVisualStyleBackColor = False
        '
        '_btnStanzaTipo5
        '
        Me._btnStanzaTipo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipo5.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipo5.Location = New System.Drawing.Point(312, 18)
        Me._btnStanzaTipo5.Name = "_btnStanzaTipo5"
        Me._btnStanzaTipo5.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipo5.TabIndex = 1097
        Me._btnStanzaTipo5.Text = "Suite"
        Me._btnStanzaTipo5.UseVisualStyleBackColor = False
        '
        '_btnStanzaTipo4
        '
        Me._btnStanzaTipo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipo4.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipo4.Location = New System.Drawing.Point(236, 18)
        Me._btnStanzaTipo4.Name = "_btnStanzaTipo4"
        Me._btnStanzaTipo4.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipo4.TabIndex = 1096
        Me._btnStanzaTipo4.Text = "Matr. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lettino"
        Me._btnStanzaTipo4.UseVisualStyleBackColor = False
        '
        '_btnStanzaTipo3
        '
        Me._btnStanzaTipo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipo3.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipo3.Location = New System.Drawing.Point(160, 18)
        Me._btnStanzaTipo3.Name = "_btnStanzaTipo3"
        Me._btnStanzaTipo3.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipo3.TabIndex = 1095
        Me._btnStanzaTipo3.Text = "Matr."
        Me._btnStanzaTipo3.UseVisualStyleBackColor = False
        '
        '_btnStanzaTipo2
        '
        Me._btnStanzaTipo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipo2.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipo2.Location = New System.Drawing.Point(84, 18)
        Me._btnStanzaTipo2.Name = "_btnStanzaTipo2"
        Me._btnStanzaTipo2.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipo2.TabIndex = 1094
        Me._btnStanzaTipo2.Text = "Singola" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lettino"
        Me._btnStanzaTipo2.UseVisualStyleBackColor = False
        '
        '_btnStanzaTipo1
        '
        Me._btnStanzaTipo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnStanzaTipo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnStanzaTipo1.ForeColor = System.Drawing.Color.White
        Me._btnStanzaTipo1.Location = New System.Drawing.Point(8, 18)
        Me._btnStanzaTipo1.Name = "_btnStanzaTipo1"
        Me._btnStanzaTipo1.Size = New System.Drawing.Size(70, 45)
        Me._btnStanzaTipo1.TabIndex = 1093
        Me._btnStanzaTipo1.Text = "Singola"
        Me._btnStanzaTipo1.UseVisualStyleBackColor = False
        '
        'BTN001
        '
        Me.BTN001.BackColor = System.Drawing.Color.White
        Me.BTN001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN001.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN001.ForeColor = System.Drawing.Color.Black
        Me.BTN001.Location = New System.Drawing.Point(35, 146)
        Me.BTN001.Name = "BTN001"
        Me.BTN001.Size = New System.Drawing.Size(90, 90)
        Me.BTN001.TabIndex = 1113
        Me.BTN001.Text = "1"
        Me.BTN001.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN001.UseVisualStyleBackColor = False
        '
        'BTN002
        '
        Me.BTN002.BackColor = System.Drawing.Color.White
        Me.BTN002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN002.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN002.ForeColor = System.Drawing.Color.Black
        Me.BTN002.Location = New System.Drawing.Point(131, 146)
        Me.BTN002.Name = "BTN002"
        Me.BTN002.Size = New System.Drawing.Size(90, 90)
        Me.BTN002.TabIndex = 1114
        Me.BTN002.Text = "2"
        Me.BTN002.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN002.UseVisualStyleBackColor = False
        '
        'BTN003
        '
        Me.BTN003.BackColor = System.Drawing.Color.White
        Me.BTN003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN003.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN003.ForeColor = System.Drawing.Color.Black
        Me.BTN003.Location = New System.Drawing.Point(227, 146)
        Me.BTN003.Name = "BTN003"
        Me.BTN003.Size = New System.Drawing.Size(90, 90)
        Me.BTN003.TabIndex = 1115
        Me.BTN003.Text = "3"
        Me.BTN003.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN003.UseVisualStyleBackColor = False
        '
        'BTN004
        '
        Me.BTN004.BackColor = System.Drawing.Color.White
        Me.BTN004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN004.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN004.ForeColor = System.Drawing.Color.Black
        Me.BTN004.Location = New System.Drawing.Point(323, 146)
        Me.BTN004.Name = "BTN004"
        Me.BTN004.Size = New System.Drawing.Size(90, 90)
        Me.BTN004.TabIndex = 1116
        Me.BTN004.Text = "4"
        Me.BTN004.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN004.UseVisualStyleBackColor = False
        '
        'BTN005
        '
        Me.BTN005.BackColor = System.Drawing.Color.White
        Me.BTN005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN005.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN005.ForeColor = System.Drawing.Color.Black
        Me.BTN005.Location = New System.Drawing.Point(419, 146)
        Me.BTN005.Name = "BTN005"
        Me.BTN005.Size = New System.Drawing.Size(90, 90)
        Me.BTN005.TabIndex = 1117
        Me.BTN005.Text = "5"
        Me.BTN005.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN005.UseVisualStyleBackColor = False
        '
        'BTN006
        '
        Me.BTN006.BackColor = System.Drawing.Color.White
        Me.BTN006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN006.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN006.ForeColor = System.Drawing.Color.Black
        Me.BTN006.Location = New System.Drawing.Point(515, 146)
        Me.BTN006.Name = "BTN006"
        Me.BTN006.Size = New System.Drawing.Size(90, 90)
        Me.BTN006.TabIndex = 1118
        Me.BTN006.Text = "6"
        Me.BTN006.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN006.UseVisualStyleBackColor = False
        '
        'BTN007
        '
        Me.BTN007.BackColor = System.Drawing.Color.White
        Me.BTN007.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN007.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN007.ForeColor = System.Drawing.Color.Black
        Me.BTN007.Location = New System.Drawing.Point(611, 146)
        Me.BTN007.Name = "BTN007"
        Me.BTN007.Size = New System.Drawing.Size(90, 90)
        Me.BTN007.TabIndex = 1119
        Me.BTN007.Text = "7"
        Me.BTN007.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN007.UseVisualStyleBackColor = False
        '
        'BTN008
        '
        Me.BTN008.BackColor = System.Drawing.Color.White
        Me.BTN008.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN008.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN008.ForeColor = System.Drawing.Color.Black
        Me.BTN008.Location = New System.Drawing.Point(707, 146)
        Me.BTN008.Name = "BTN008"
        Me.BTN008.Size = New System.Drawing.Size(90, 90)
        Me.BTN008.TabIndex = 1120
        Me.BTN008.Text = "8"
        Me.BTN008.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN008.UseVisualStyleBackColor = False
        '
        'BTN009
        '
        Me.BTN009.BackColor = System.Drawing.Color.White
        Me.BTN009.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN009.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN009.ForeColor = System.Drawing.Color.Black
        Me.BTN009.Location = New System.Drawing.Point(803, 146)
        Me.BTN009.Name = "BTN009"
        Me.BTN009.Size = New System.Drawing.Size(90, 90)
        Me.BTN009.TabIndex = 1121
        Me.BTN009.Text = "9"
        Me.BTN009.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN009.UseVisualStyleBackColor = False
        '
        'BTN010
        '
        Me.BTN010.BackColor = System.Drawing.Color.White
        Me.BTN010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN010.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN010.ForeColor = System.Drawing.Color.Black
        Me.BTN010.Location = New System.Drawing.Point(899, 146)
        Me.BTN010.Name = "BTN010"
        Me.BTN010.Size = New System.Drawing.Size(90, 90)
        Me.BTN010.TabIndex = 1122
        Me.BTN010.Text = "10"
        Me.BTN010.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN010.UseVisualStyleBackColor = False
        '
        'BTN011
        '
        Me.BTN011.BackColor = System.Drawing.Color.White
        Me.BTN011.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN011.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN011.ForeColor = System.Drawing.Color.Black
        Me.BTN011.Location = New System.Drawing.Point(35, 242)
        Me.BTN011.Name = "BTN011"
        Me.BTN011.Size = New System.Drawing.Size(90, 90)
        Me.BTN011.TabIndex = 1123
        Me.BTN011.Text = "11"
        Me.BTN011.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN011.UseVisualStyleBackColor = False
        '
        'BTN012
        '
        Me.BTN012.BackColor = System.Drawing.Color.White
        Me.BTN012.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN012.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN012.ForeColor = System.Drawing.Color.Black
        Me.BTN012.Location = New System.Drawing.Point(131, 242)
        Me.BTN012.Name = "BTN012"
        Me.BTN012.Size = New System.Drawing.Size(90, 90)
        Me.BTN012.TabIndex = 1124
        Me.BTN012.Text = "12"
        Me.BTN012.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN012.UseVisualStyleBackColor = False
        '
        'BTN013
        '
        Me.BTN013.BackColor = System.Drawing.Color.White
        Me.BTN013.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN013.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN013.ForeColor = System.Drawing.Color.Black
        Me.BTN013.Location = New System.Drawing.Point(227, 242)
        Me.BTN013.Name = "BTN013"
        Me.BTN013.Size = New System.Drawing.Size(90, 90)
        Me.BTN013.TabIndex = 1125
        Me.BTN013.Text = "13"
        Me.BTN013.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN013.UseVisualStyleBackColor = False
        '
        'BTN014
        '
        Me.BTN014.BackColor = System.Drawing.Color.White
        Me.BTN014.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN014.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN014.ForeColor = System.Drawing.Color.Black
        Me.BTN014.Location = New System.Drawing.Point(323, 242)
        Me.BTN014.Name = "BTN014"
        Me.BTN014.Size = New System.Drawing.Size(90, 90)
        Me.BTN014.TabIndex = 1126
        Me.BTN014.Text = "14"
        Me.BTN014.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN014.UseVisualStyleBackColor = False
        '
        'BTN015
        '
        Me.BTN015.BackColor = System.Drawing.Color.White
        Me.BTN015.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN015.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN015.ForeColor = System.Drawing.Color.Black
        Me.BTN015.Location = New System.Drawing.Point(419, 242)
        Me.BTN015.Name = "BTN015"
        Me.BTN015.Size = New System.Drawing.Size(90, 90)
        Me.BTN015.TabIndex = 1127
        Me.BTN015.Text = "15"
        Me.BTN015.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN015.UseVisualStyleBackColor = False
        '
        'BTN016
        '
        Me.BTN016.BackColor = System.Drawing.Color.White
        Me.BTN016.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN016.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN016.ForeColor = System.Drawing.Color.Black
        Me.BTN016.Location = New System.Drawing.Point(515, 242)
        Me.BTN016.Name = "BTN016"
        Me.BTN016.Size = New System.Drawing.Size(90, 90)
        Me.BTN016.TabIndex = 1128
        Me.BTN016.Text = "16"
        Me.BTN016.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN016.UseVisualStyleBackColor = False
        '
        'BTN017
        '
        Me.BTN017.BackColor = System.Drawing.Color.White
        Me.BTN017.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN017.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN017.ForeColor = System.Drawing.Color.Black
        Me.BTN017.Location = New System.Drawing.Point(611, 242)
        Me.BTN017.Name = "BTN017"
        Me.BTN017.Size = New System.Drawing.Size(90, 90)
        Me.BTN017.TabIndex = 1129
        Me.BTN017.Text = "17"
        Me.BTN017.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN017.UseVisualStyleBackColor = False
        '
        'BTN018
        '
        Me.BTN018.BackColor = System.Drawing.Color.White
        Me.BTN018.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN018.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN018.ForeColor = System.Drawing.Color.Black
        Me.BTN018.Location = New System.Drawing.Point(707, 242)
        Me.BTN018.Name = "BTN018"
        Me.BTN018.Size = New System.Drawing.Size(90, 90)
        Me.BTN018.TabIndex = 1130
        Me.BTN018.Text = "18"
        Me.BTN018.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN018.UseVisualStyleBackColor = False
        '
        'BTN019
        '
        Me.BTN019.BackColor = System.Drawing.Color.White
        Me.BTN019.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN019.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN019.ForeColor = System.Drawing.Color.Black
        Me.BTN019.Location = New System.Drawing.Point(803, 242)
        Me.BTN019.Name = "BTN019"
        Me.BTN019.Size = New System.Drawing.Size(90, 90)
        Me.BTN019.TabIndex = 1131
        Me.BTN019.Text = "19"
        Me.BTN019.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN019.UseVisualStyleBackColor = False
        '
        'BTN020
        '
        Me.BTN020.BackColor = System.Drawing.Color.White
        Me.BTN020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN020.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN020.ForeColor = System.Drawing.Color.Black
        Me.BTN020.Location = New System.Drawing.Point(899, 242)
        Me.BTN020.Name = "BTN020"
        Me.BTN020.Size = New System.Drawing.Size(90, 90)
        Me.BTN020.TabIndex = 1132
        Me.BTN020.Text = "20"
        Me.BTN020.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN020.UseVisualStyleBackColor = False
        '
        'BTN021
        '
        Me.BTN021.BackColor = System.Drawing.Color.White
        Me.BTN021.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN021.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN021.ForeColor = System.Drawing.Color.Black
        Me.BTN021.Location = New System.Drawing.Point(35, 338)
        Me.BTN021.Name = "BTN021"
        Me.BTN021.Size = New System.Drawing.Size(90, 90)
        Me.BTN021.TabIndex = 1133
        Me.BTN021.Text = "21"
        Me.BTN021.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN021.UseVisualStyleBackColor = False
        '
        'BTN022
        '
        Me.BTN022.BackColor = System.Drawing.Color.White
        Me.BTN022.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN022.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN022.ForeColor = System.Drawing.Color.Black
        Me.BTN022.Location = New System.Drawing.Point(131, 338)
        Me.BTN022.Name = "BTN022"
        Me.BTN022.Size = New System.Drawing.Size(90, 90)
        Me.BTN022.TabIndex = 1134
        Me.BTN022.Text = "22"
        Me.BTN022.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN022.UseVisualStyleBackColor = False
        '
        'BTN023
        '
        Me.BTN023.BackColor = System.Drawing.Color.White
        Me.BTN023.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN023.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN023.ForeColor = System.Drawing.Color.Black
        Me.BTN023.Location = New System.Drawing.Point(227, 338)
        Me.BTN023.Name = "BTN023"
        Me.BTN023.Size = New System.Drawing.Size(90, 90)
        Me.BTN023.TabIndex = 1135
        Me.BTN023.Text = "23"
        Me.BTN023.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN023.UseVisualStyleBackColor = False
        '
        'BTN024
        '
        Me.BTN024.BackColor = System.Drawing.Color.White
        Me.BTN024.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN024.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN024.ForeColor = System.Drawing.Color.Black
        Me.BTN024.Location = New System.Drawing.Point(323, 338)
        Me.BTN024.Name = "BTN024"
        Me.BTN024.Size = New System.Drawing.Size(90, 90)
        Me.BTN024.TabIndex = 1136
        Me.BTN024.Text = "24"
        Me.BTN024.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN024.UseVisualStyleBackColor = False
        '
        'BTN025
        '
        Me.BTN025.BackColor = System.Drawing.Color.White
        Me.BTN025.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN025.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN025.ForeColor = System.Drawing.Color.Black
        Me.BTN025.Location = New System.Drawing.Point(419, 338)
        Me.BTN025.Name = "BTN025"
        Me.BTN025.Size = New System.Drawing.Size(90, 90)
        Me.BTN025.TabIndex = 1137
        Me.BTN025.Text = "25"
        Me.BTN025.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN025.UseVisualStyleBackColor = False
        '
        'BTN026
        '
        Me.BTN026.BackColor = System.Drawing.Color.White
        Me.BTN026.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN026.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN026.ForeColor = System.Drawing.Color.Black
        Me.BTN026.Location = New System.Drawing.Point(515, 338)
        Me.BTN026.Name = "BTN026"
        Me.BTN026.Size = New System.Drawing.Size(90, 90)
        Me.BTN026.TabIndex = 1138
        Me.BTN026.Text = "26"
        Me.BTN026.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN026.UseVisualStyleBackColor = False
        '
        'BTN027
        '
        Me.BTN027.BackColor = System.Drawing.Color.White
        Me.BTN027.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN027.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN027.ForeColor = System.Drawing.Color.Black
        Me.BTN027.Location = New System.Drawing.Point(611, 338)
        Me.BTN027.Name = "BTN027"
        Me.BTN027.Size = New System.Drawing.Size(90, 90)
        Me.BTN027.TabIndex = 1139
        Me.BTN027.Text = "27"
        Me.BTN027.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN027.UseVisualStyleBackColor = False
        '
        'BTN028
        '
        Me.BTN028.BackColor = System.Drawing.Color.White
        Me.BTN028.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN028.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN028.ForeColor = System.Drawing.Color.Black
        Me.BTN028.Location = New System.Drawing.Point(707, 338)
        Me.BTN028.Name = "BTN028"
        Me.BTN028.Size = New System.Drawing.Size(90, 90)
        Me.BTN028.TabIndex = 1140
        Me.BTN028.Text = "28"
        Me.BTN028.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN028.UseVisualStyleBackColor = False
        '
        'BTN029
        '
        Me.BTN029.BackColor = System.Drawing.Color.White
        Me.BTN029.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN029.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN029.ForeColor = System.Drawing.Color.Black
        Me.BTN029.Location = New System.Drawing.Point(803, 338)
        Me.BTN029.Name = "BTN029"
        Me.BTN029.Size = New System.Drawing.Size(90, 90)
        Me.BTN029.TabIndex = 1141
        Me.BTN029.Text = "29"
        Me.BTN029.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN029.UseVisualStyleBackColor = False
        '
        'BTN030
        '
        Me.BTN030.BackColor = System.Drawing.Color.White
        Me.BTN030.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN030.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN030.ForeColor = System.Drawing.Color.Black
        Me.BTN030.Location = New System.Drawing.Point(899, 338)
        Me.BTN030.Name = "BTN030"
        Me.BTN030.Size = New System.Drawing.Size(90, 90)
        Me.BTN030.TabIndex = 1142
        Me.BTN030.Text = "30"
        Me.BTN030.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN030.UseVisualStyleBackColor = False
        '
        'BTN031
        '
        Me.BTN031.BackColor = System.Drawing.Color.White
        Me.BTN031.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN031.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN031.ForeColor = System.Drawing.Color.Black
        Me.BTN031.Location = New System.Drawing.Point(35, 434)
        Me.BTN031.Name = "BTN031"
        Me.BTN031.Size = New System.Drawing.Size(90, 90)
        Me.BTN031.TabIndex = 1143
        Me.BTN031.Text = "31"
        Me.BTN031.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN031.UseVisualStyleBackColor = False
        '
        'BTN032
        '
        Me.BTN032.BackColor = System.Drawing.Color.White
        Me.BTN032.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN032.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN032.ForeColor = System.Drawing.Color.Black
        Me.BTN032.Location = New System.Drawing.Point(131, 434)
        Me.BTN032.Name = "BTN032"
        Me.BTN032.Size = New System.Drawing.Size(90, 90)
        Me.BTN032.TabIndex = 1144
        Me.BTN032.Text = "32"
        Me.BTN032.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN032.UseVisualStyleBackColor = False
        '
        'BTN033
        '
        Me.BTN033.BackColor = System.Drawing.Color.White
        Me.BTN033.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN033.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN033.ForeColor = System.Drawing.Color.Black
        Me.BTN033.Location = New System.Drawing.Point(227, 434)
        Me.BTN033.Name = "BTN033"
        Me.BTN033.Size = New System.Drawing.Size(90, 90)
        Me.BTN033.TabIndex = 1145
        Me.BTN033.Text = "33"
        Me.BTN033.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN033.UseVisualStyleBackColor = False
        '
        'BTN034
        '
        Me.BTN034.BackColor = System.Drawing.Color.White
        Me.BTN034.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN034.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN034.ForeColor = System.Drawing.Color.Black
        Me.BTN034.Location = New System.Drawing.Point(323, 434)
        Me.BTN034.Name = "BTN034"
        Me.BTN034.Size = New System.Drawing.Size(90, 90)
        Me.BTN034.TabIndex = 1146
        Me.BTN034.Text = "34"
        Me.BTN034.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN034.UseVisualStyleBackColor = False
        '
        'BTN035
        '
        Me.BTN035.BackColor = System.Drawing.Color.White
        Me.BTN035.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN035.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN035.ForeColor = System.Drawing.Color.Black
        Me.BTN035.Location = New System.Drawing.Point(419, 434)
        Me.BTN035.Name = "BTN035"
        Me.BTN035.Size = New System.Drawing.Size(90, 90)
        Me.BTN035.TabIndex = 1147
        Me.BTN035.Text = "35"
        Me.BTN035.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN035.UseVisualStyleBackColor = False
        '
        'BTN036
        '
        Me.BTN036.BackColor = System.Drawing.Color.White
        Me.BTN036.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN036.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN036.ForeColor = System.Drawing.Color.Black
        Me.BTN036.Location = New System.Drawing.Point(515, 434)
        Me.BTN036.Name = "BTN036"
        Me.BTN036.Size = New System.Drawing.Size(90, 90)
        Me.BTN036.TabIndex = 1148
        Me.BTN036.Text = "36"
        Me.BTN036.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN036.UseVisualStyleBackColor = False
        '
        'BTN037
        '
        Me.BTN037.BackColor = System.Drawing.Color.White
        Me.BTN037.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN037.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN037.ForeColor = System.Drawing.Color.Black
        Me.BTN037.Location = New System.Drawing.Point(611, 434)
        Me.BTN037.Name = "BTN037"
        Me.BTN037.Size = New System.Drawing.Size(90, 90)
        Me.BTN037.TabIndex = 1149
        Me.BTN037.Text = "37"
        Me.BTN037.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN037.UseVisualStyleBackColor = False
        '
        'BTN038
        '
        Me.BTN038.BackColor = System.Drawing.Color.White
        Me.BTN038.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN038.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN038.ForeColor = System.Drawing.Color.Black
        Me.BTN038.Location = New System.Drawing.Point(707, 434)
        Me.BTN038.Name = "BTN038"
        Me.BTN038.Size = New System.Drawing.Size(90, 90)
        Me.BTN038.TabIndex = 1150
        Me.BTN038.Text = "38"
        Me.BTN038.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN038.UseVisualStyleBackColor = False
        '
        'BTN039
        '
        Me.BTN039.BackColor = System.Drawing.Color.White
        Me.BTN039.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN039.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN039.ForeColor = System.Drawing.Color.Black
        Me.BTN039.Location = New System.Drawing.Point(803, 434)
        Me.BTN039.Name = "BTN039"
        Me.BTN039.Size = New System.Drawing.Size(90, 90)
        Me.BTN039.TabIndex = 1151
        Me.BTN039.Text = "39"
        Me.BTN039.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN039.UseVisualStyleBackColor = False
        '
        'BTN040
        '
        Me.BTN040.BackColor = System.Drawing.Color.White
        Me.BTN040.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN040.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN040.ForeColor = System.Drawing.Color.Black
        Me.BTN040.Location = New System.Drawing.Point(899, 434)
        Me.BTN040.Name = "BTN040"
        Me.BTN040.Size = New System.Drawing.Size(90, 90)
        Me.BTN040.TabIndex = 1152
        Me.BTN040.Text = "40"
        Me.BTN040.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN040.UseVisualStyleBackColor = False
        '
        'BTN041
        '
        Me.BTN041.BackColor = System.Drawing.Color.White
        Me.BTN041.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN041.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN041.ForeColor = System.Drawing.Color.Black
        Me.BTN041.Location = New System.Drawing.Point(35, 530)
        Me.BTN041.Name = "BTN041"
        Me.BTN041.Size = New System.Drawing.Size(90, 90)
        Me.BTN041.TabIndex = 1153
        Me.BTN041.Text = "41"
        Me.BTN041.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN041.UseVisualStyleBackColor = False
        '
        'BTN042
        '
        Me.BTN042.BackColor = System.Drawing.Color.White
        Me.BTN042.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN042.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN042.ForeColor = System.Drawing.Color.Black
        Me.BTN042.Location = New System.Drawing.Point(131, 530)
        Me.BTN042.Name = "BTN042"
        Me.BTN042.Size = New System.Drawing.Size(90, 90)
        Me.BTN042.TabIndex = 1154
        Me.BTN042.Text = "42"
        Me.BTN042.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN042.UseVisualStyleBackColor = False
        '
        'BTN043
        '
        Me.BTN043.BackColor = System.Drawing.Color.White
        Me.BTN043.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN043.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN043.ForeColor = System.Drawing.Color.Black
        Me.BTN043.Location = New System.Drawing.Point(227, 530)
        Me.BTN043.Name = "BTN043"
        Me.BTN043.Size = New System.Drawing.Size(90, 90)
        Me.BTN043.TabIndex = 1155
        Me.BTN043.Text = "43"
        Me.BTN043.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN043.UseVisualStyleBackColor = False
        '
        'BTN044
        '
        Me.BTN044.BackColor = System.Drawing.Color.White
        Me.BTN044.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN044.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN044.ForeColor = System.Drawing.Color.Black
        Me.BTN044.Location = New System.Drawing.Point(323, 530)
        Me.BTN044.Name = "BTN044"
        Me.BTN044.Size = New System.Drawing.Size(90, 90)
        Me.BTN044.TabIndex = 1156
        Me.BTN044.Text = "44"
        Me.BTN044.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN044.UseVisualStyleBackColor = False
        '
        'BTN045
        '
        Me.BTN045.BackColor = System.Drawing.Color.White
        Me.BTN045.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN045.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN045.ForeColor = System.Drawing.Color.Black
        Me.BTN045.Location = New System.Drawing.Point(419, 530)
        Me.BTN045.Name = "BTN045"
        Me.BTN045.Size = New System.Drawing.Size(90, 90)
        Me.BTN045.TabIndex = 1157
        Me.BTN045.Text = "45"
        Me.BTN045.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN045.UseVisualStyleBackColor = False
        '
        'BTN046
        '
        Me.BTN046.BackColor = System.Drawing.Color.White
        Me.BTN046.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN046.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN046.ForeColor = System.Drawing.Color.Black
        Me.BTN046.Location = New System.Drawing.Point(515, 530)
        Me.BTN046.Name = "BTN046"
        Me.BTN046.Size = New System.Drawing.Size(90, 90)
        Me.BTN046.TabIndex = 1158
        Me.BTN046.Text = "46"
        Me.BTN046.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN046.UseVisualStyleBackColor = False
        '
        'BTN047
        '
        Me.BTN047.BackColor = System.Drawing.Color.White
        Me.BTN047.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN047.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN047.ForeColor = System.Drawing.Color.Black
        Me.BTN047.Location = New System.Drawing.Point(611, 530)
        Me.BTN047.Name = "BTN047"
        Me.BTN047.Size = New System.Drawing.Size(90, 90)
        Me.BTN047.TabIndex = 1159
        Me.BTN047.Text = "47"
        Me.BTN047.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN047.UseVisualStyleBackColor = False
        '
        'BTN048
        '
        Me.BTN048.BackColor = System.Drawing.Color.White
        Me.BTN048.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN048.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN048.ForeColor = System.Drawing.Color.Black
        Me.BTN048.Location = New System.Drawing.Point(707, 530)
        Me.BTN048.Name = "BTN048"
        Me.BTN048.Size = New System.Drawing.Size(90, 90)
        Me.BTN048.TabIndex = 1160
        Me.BTN048.Text = "48"
        Me.BTN048.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN048.UseVisualStyleBackColor = False
        '
        'BTN049
        '
        Me.BTN049.BackColor = System.Drawing.Color.White
        Me.BTN049.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN049.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN049.ForeColor = System.Drawing.Color.Black
        Me.BTN049.Location = New System.Drawing.Point(803, 530)
        Me.BTN049.Name = "BTN049"
        Me.BTN049.Size = New System.Drawing.Size(90, 90)
        Me.BTN049.TabIndex = 1161
        Me.BTN049.Text = "49"
        Me.BTN049.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN049.UseVisualStyleBackColor = False
        '
        'BTN050
        '
        Me.BTN050.BackColor = System.Drawing.Color.White
        Me.BTN050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN050.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN050.ForeColor = System.Drawing.Color.Black
        Me.BTN050.Location = New System.Drawing.Point(899, 530)
        Me.BTN050.Name = "BTN050"
        Me.BTN050.Size = New System.Drawing.Size(90, 90)
        Me.BTN050.TabIndex = 1162
        Me.BTN050.Text = "50"
        Me.BTN050.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN050.UseVisualStyleBackColor = False
        '
        '_lbl_Cover_Up
        '
        Me._lbl_Cover_Up.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl_Cover_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Cover_Up.ForeColor = System.Drawing.Color.White
        Me._lbl_Cover_Up.Location = New System.Drawing.Point(68, 613)
        Me._lbl_Cover_Up.Name = "_lbl_Cover_Up"
        Me._lbl_Cover_Up.Size = New System.Drawing.Size(593, 45)
        Me._lbl_Cover_Up.TabIndex = 1163
        Me._lbl_Cover_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDesc01
        '
        Me._lblDesc01.BackColor = System.Drawing.Color.White
        Me._lblDesc01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDesc01.ForeColor = System.Drawing.Color.Blue
        Me._lblDesc01.Location = New System.Drawing.Point(93, 641)
        Me._lblDesc01.Name = "_lblDesc01"
        Me._lblDesc01.Size = New System.Drawing.Size(142, 18)
        Me._lblDesc01.TabIndex = 1164
        Me._lblDesc01.Text = "INIZIO"
        Me._lblDesc01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDesc02
        '
        Me._lblDesc02.BackColor = System.Drawing.Color.White
        Me._lblDesc02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDesc02.ForeColor = System.Drawing.Color.Blue
        Me._lblDesc02.Location = New System.Drawing.Point(237, 641)
        Me._lblDesc02.Name = "_lblDesc02"
        Me._lblDesc02.Size = New System.Drawing.Size(142, 18)
        Me._lblDesc02.TabIndex = 1165
        Me._lblDesc02.Text = "FINE"
        Me._lblDesc02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDesc03
        '
        Me._lblDesc03.BackColor = System.Drawing.Color.White
        Me._lblDesc03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDesc03.ForeColor = System.Drawing.Color.Blue
        Me._lblDesc03.Location = New System.Drawing.Point(381, 641)
        Me._lblDesc03.Name = "_lblDesc03"
        Me._lblDesc03.Size = New System.Drawing.Size(91, 18)
        Me._lblDesc03.TabIndex = 1166
        Me._lblDesc03.Text = "GIORNI"
        Me._lblDesc03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1018, 630)
        Me.PictureBox1.TabIndex = 1167
        Me.PictureBox1.TabStop = False
        '
        '_pcb01
        '
        Me._pcb01.BackgroundImage = CType(resources.GetObject("_pcb01.BackgroundImage"), System.Drawing.Image)
        Me._pcb01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcb01.Location = New System.Drawing.Point(9, 155)
        Me._pcb01.Name = "_pcb01"
        Me._pcb01.Size = New System.Drawing.Size(20, 20)
        Me._pcb01.TabIndex = 1168
        Me._pcb01.TabStop = False
        Me._pcb01.Visible = False
        '
        '_pcb02
        '
        Me._pcb02.BackgroundImage = CType(resources.GetObject("_pcb02.BackgroundImage"), System.Drawing.Image)
        Me._pcb02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcb02.Location = New System.Drawing.Point(9, 181)
        Me._pcb02.Name = "_pcb02"
        Me._pcb02.Size = New System.Drawing.Size(20, 20)
        Me._pcb02.TabIndex = 1169
        Me._pcb02.TabStop = False
        Me._pcb02.Visible = False
        '
        '_pcb03
        '
        Me._pcb03.BackgroundImage = CType(resources.GetObject("_pcb03.BackgroundImage"), System.Drawing.Image)
        Me._pcb03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcb03.Location = New System.Drawing.Point(9, 207)
        Me._pcb03.Name = "_pcb03"
        Me._pcb03.Size = New System.Drawing.Size(20, 20)
        Me._pcb03.TabIndex = 1170
        Me._pcb03.TabStop = False
        Me._pcb03.Visible = False
        '
        '_pcb04
        '
        Me._pcb04.BackgroundImage = CType(resources.GetObject("_pcb04.BackgroundImage"), System.Drawing.Image)
        Me._pcb04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcb04.Location = New System.Drawing.Point(9, 233)
        Me._pcb04.Name = "_pcb04"
        Me._pcb04.Size = New System.Drawing.Size(20, 20)
        Me._pcb04.TabIndex = 1171
        Me._pcb04.TabStop = False
        Me._pcb04.Visible = False
        '
        '_pcb05
        '
        Me._pcb05.BackgroundImage = CType(resources.GetObject("_pcb05.BackgroundImage"), System.Drawing.Image)
        Me._pcb05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcb05.Location = New System.Drawing.Point(9, 259)
        Me._pcb05.Name = "_pcb05"
        Me._pcb05.Size = New System.Drawing.Size(20, 20)
        Me._pcb05.TabIndex = 1172
        Me._pcb05.TabStop = False
        Me._pcb05.Visible = False
        '
        '_timerSELEZIONE
        '
        Me._timerSELEZIONE.Enabled = True
        Me._timerSELEZIONE.Interval = 250
        '
        '_dgvPlanning
        '
        Me._dgvPlanning.AllowUserToAddRows = False
        Me._dgvPlanning.AllowUserToDeleteRows = False
        Me._dgvPlanning.AllowUserToResizeColumns = False
        Me._dgvPlanning.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanning.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvPlanning.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPlanning.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col00, Me.Col01, Me.Col02, Me.Col03, Me.Col04, Me.Col05, Me.Col06, Me.Col07, Me.Col08, Me.Col09, Me.Col10, Me.Col11, Me.Col12, Me.Col13, Me.Col14, Me.Col15, Me.Col16, Me.Col17, Me.Col18, Me.Col19, Me.Col20, Me.Col21, Me.Col22, Me.Col23, Me.Col24, Me.Col25, Me.Col26, Me.Col27, Me.Col28, Me.Col29, Me.Col30, Me.Col31})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPlanning.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvPlanning.Location = New System.Drawing.Point(35, 13)
        Me._dgvPlanning.Name = "_dgvPlanning"
        Me._dgvPlanning.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanning.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvPlanning.RowHeadersVisible = False
        Me._dgvPlanning.Size = New System.Drawing.Size(954, 127)
        Me._dgvPlanning.TabIndex = 1173
        '
        'Col00
        '
        Me.Col00.HeaderText = ""
        Me.Col00.Name = "Col00"
        Me.Col00.ReadOnly = True
        Me.Col00.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col00.Width = 120
        '
        'Col01
        '
        Me.Col01.HeaderText = "1"
        Me.Col01.Name = "Col01"
        Me.Col01.ReadOnly = True
        Me.Col01.Width = 26
        '
        'Col02
        '
        Me.Col02.HeaderText = "2"
        Me.Col02.Name = "Col02"
        Me.Col02.ReadOnly = True
        Me.Col02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col02.Width = 26
        '
        'Col03
        '
        Me.Col03.HeaderText = "3"
        Me.Col03.Name = "Col03"
        Me.Col03.ReadOnly = True
        Me.Col03.Width = 26
        '
        'Col04
        '
        Me.Col04.HeaderText = "4"
        Me.Col04.Name = "Col04"
        Me.Col04.ReadOnly = True
        Me.Col04.Width = 26
        '
        'Col05
        '
        Me.Col05.HeaderText = "5"
        Me.Col05.Name = "Col05"
        Me.Col05.ReadOnly = True
        Me.Col05.Width = 26
        '
        'Col06
        '
        Me.Col06.HeaderText = "6"
        Me.Col06.Name = "Col06"
        Me.Col06.ReadOnly = True
        Me.Col06.Width = 26
        '
        'Col07
        '
        Me.Col07.HeaderText = "7"
        Me.Col07.Name = "Col07"
        Me.Col07.ReadOnly = True
        Me.Col07.Width = 26
        '
        'Col08
        '
        Me.Col08.HeaderText = "8"
        Me.Col08.Name = "Col08"
        Me.Col08.ReadOnly = True
        Me.Col08.Width = 26
        '
        'Col09
        '
        Me.Col09.HeaderText = "9"
        Me.Col09.Name = "Col09"
        Me.Col09.ReadOnly = True
        Me.Col09.Width = 26
        '
        'Col10
        '
        Me.Col10.HeaderText = "10"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Width = 26
        '
        'Col11
        '
        Me.Col11.HeaderText = "11"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Width = 26
        '
        'Col12
        '
        Me.Col12.HeaderText = "12"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Width = 26
        '
        'Col13
        '
        Me.Col13.HeaderText = "13"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Width = 26
        '
        'Col14
        '
        Me.Col14.HeaderText = "14"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Width = 26
        '
        'Col15
        '
        Me.Col15.HeaderText = "15"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Width = 26
        '
        'Col16
        '
        Me.Col16.HeaderText = "16"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Width = 26
        '
        'Col17
        '
        Me.Col17.HeaderText = "17"
        Me.Col17.Name = "Col17"
        Me.Col17.ReadOnly = True
        Me.Col17.Width = 26
        '
        'Col18
        '
        Me.Col18.HeaderText = "18"
        Me.Col18.Name = "Col18"
        Me.Col18.ReadOnly = True
        Me.Col18.Width = 26
        '
        'Col19
        '
        Me.Col19.HeaderText = "19"
        Me.Col19.Name = "Col19"
        Me.Col19.ReadOnly = True
        Me.Col19.Width = 26
        '
        'Col20
        '
        Me.Col20.HeaderText = "20"
        Me.Col20.Name = "Col20"
        Me.Col20.ReadOnly = True
        Me.Col20.Width = 26
        '
        'Col21
        '
        Me.Col21.HeaderText = "21"
        Me.Col21.Name = "Col21"
        Me.Col21.ReadOnly = True
        Me.Col21.Width = 26
        '
        'Col22
        '
        Me.Col22.HeaderText = "22"
        Me.Col22.Name = "Col22"
        Me.Col22.ReadOnly = True
        Me.Col22.Width = 26
        '
        'Col23
        '
        Me.Col23.HeaderText = "23"
        Me.Col23.Name = "Col23"
        Me.Col23.ReadOnly = True
        Me.Col23.Width = 26
        '
        'Col24
        '
        Me.Col24.HeaderText = "24"
        Me.Col24.Name = "Col24"
        Me.Col24.ReadOnly = True
        Me.Col24.Width = 26
        '
        'Col25
        '
        Me.Col25.HeaderText = "25"
        Me.Col25.Name = "Col25"
        Me.Col25.ReadOnly = True
        Me.Col25.Width = 26
        '
        'Col26
        '
        Me.Col26.HeaderText = "26"
        Me.Col26.Name = "Col26"
        Me.Col26.ReadOnly = True
        Me.Col26.Width = 26
        '
        'Col27
        '
        Me.Col27.HeaderText = "27"
        Me.Col27.Name = "Col27"
        Me.Col27.ReadOnly = True
        Me.Col27.Width = 26
        '
        'Col28
        '
        Me.Col28.HeaderText = "28"
        Me.Col28.Name = "Col28"
        Me.Col28.ReadOnly = True
        Me.Col28.Width = 26
        '
        'Col29
        '
        Me.Col29.HeaderText = "29"
        Me.Col29.Name = "Col29"
        Me.Col29.ReadOnly = True
        Me.Col29.Width = 26
        '
        'Col30
        '
        Me.Col30.HeaderText = "30"
        Me.Col30.Name = "Col30"
        Me.Col30.ReadOnly = True
        Me.Col30.Width = 26
        '
        'Col31
        '
        Me.Col31.HeaderText = "31"
        Me.Col31.Name = "Col31"
        Me.Col31.ReadOnly = True
        Me.Col31.Width = 26
        '
        '_pcbPlVerde
        '
        Me._pcbPlVerde.BackColor = System.Drawing.Color.White
        Me._pcbPlVerde.BackgroundImage = CType(resources.GetObject("_pcbPlVerde.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlVerde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlVerde.Location = New System.Drawing.Point(9, 408)
        Me._pcbPlVerde.Name = "_pcbPlVerde"
        Me._pcbPlVerde.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlVerde.TabIndex = 1174
        Me._pcbPlVerde.TabStop = False
        Me._pcbPlVerde.Visible = False
        '
        '_pcbPlRosso
        '
        Me._pcbPlRosso.BackColor = System.Drawing.Color.White
        Me._pcbPlRosso.BackgroundImage = CType(resources.GetObject("_pcbPlRosso.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlRosso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlRosso.Location = New System.Drawing.Point(9, 434)
        Me._pcbPlRosso.Name = "_pcbPlRosso"
        Me._pcbPlRosso.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlRosso.TabIndex = 1175
        Me._pcbPlRosso.TabStop = False
        Me._pcbPlRosso.Visible = False
        '
        '_pcbPlGiallo
        '
        Me._pcbPlGiallo.BackColor = System.Drawing.Color.White
        Me._pcbPlGiallo.BackgroundImage = CType(resources.GetObject("_pcbPlGiallo.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlGiallo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlGiallo.Location = New System.Drawing.Point(9, 460)
        Me._pcbPlGiallo.Name = "_pcbPlGiallo"
        Me._pcbPlGiallo.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlGiallo.TabIndex = 1176
        Me._pcbPlGiallo.TabStop = False
        Me._pcbPlGiallo.Visible = False
        '
        '_pcbPlBlu
        '
        Me._pcbPlBlu.BackColor = System.Drawing.Color.White
        Me._pcbPlBlu.BackgroundImage = CType(resources.GetObject("_pcbPlBlu.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlBlu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlBlu.Location = New System.Drawing.Point(9, 486)
        Me._pcbPlBlu.Name = "_pcbPlBlu"
        Me._pcbPlBlu.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlBlu.TabIndex = 1177
        Me._pcbPlBlu.TabStop = False
        Me._pcbPlBlu.Visible = False
        '
        '_pcbPlGrigia
        '
        Me._pcbPlGrigia.BackColor = System.Drawing.Color.White
        Me._pcbPlGrigia.BackgroundImage = CType(resources.GetObject("_pcbPlGrigia.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlGrigia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlGrigia.Location = New System.Drawing.Point(9, 512)
        Me._pcbPlGrigia.Name = "_pcbPlGrigia"
        Me._pcbPlGrigia.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlGrigia.TabIndex = 1178
        Me._pcbPlGrigia.TabStop = False
        Me._pcbPlGrigia.Visible = False
        '
        '_pcbPlBianca
        '
        Me._pcbPlBianca.BackColor = System.Drawing.Color.White
        Me._pcbPlBianca.BackgroundImage = CType(resources.GetObject("_pcbPlBianca.BackgroundImage"), System.Drawing.Image)
        Me._pcbPlBianca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pcbPlBianca.Location = New System.Drawing.Point(9, 538)
        Me._pcbPlBianca.Name = "_pcbPlBianca"
        Me._pcbPlBianca.Size = New System.Drawing.Size(20, 20)
        Me._pcbPlBianca.TabIndex = 1179
        Me._pcbPlBianca.TabStop = False
        Me._pcbPlBianca.Visible = False
        '
        '_dgvPlanningGeneral
        '
        Me._dgvPlanningGeneral.AllowUserToAddRows = False
        Me._dgvPlanningGeneral.AllowUserToDeleteRows = False
        Me._dgvPlanningGeneral.AllowUserToResizeColumns = False
        Me._dgvPlanningGeneral.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningGeneral.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvPlanningGeneral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPlanningGeneral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewColonnaOrigine, Me.DataGridViewImageColumn1, Me.DataGridViewImageColumn2, Me.DataGridViewImageColumn3, Me.DataGridViewImageColumn4, Me.DataGridViewImageColumn5, Me.DataGridViewImageColumn6, Me.DataGridViewImageColumn7, Me.DataGridViewImageColumn8, Me.DataGridViewImageColumn9, Me.DataGridViewImageColumn10, Me.DataGridViewImageColumn11, Me.DataGridViewImageColumn12, Me.DataGridViewImageColumn13, Me.DataGridViewImageColumn14, Me.DataGridViewImageColumn15, Me.DataGridViewImageColumn16, Me.DataGridViewImageColumn17, Me.DataGridViewImageColumn18, Me.DataGridViewImageColumn19, Me.DataGridViewImageColumn20, Me.DataGridViewImageColumn21, Me.DataGridViewImageColumn22, Me.DataGridViewImageColumn23, Me.DataGridViewImageColumn24, Me.DataGridViewImageColumn25, Me.DataGridViewImageColumn26, Me.DataGridViewImageColumn27, Me.DataGridViewImageColumn28, Me.DataGridViewImageColumn29, Me.DataGridViewImageColumn30, Me.DataGridViewImageColumn31})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPlanningGeneral.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgvPlanningGeneral.Location = New System.Drawing.Point(35, 13)
        Me._dgvPlanningGeneral.Name = "_dgvPlanningGeneral"
        Me._dgvPlanningGeneral.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningGeneral.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvPlanningGeneral.RowHeadersVisible = False
        Me._dgvPlanningGeneral.Size = New System.Drawing.Size(954, 607)
        Me._dgvPlanningGeneral.TabIndex = 1180
        '
        'DataGridViewColonnaOrigine
        '
        Me.DataGridViewColonnaOrigine.HeaderText = ""
        Me.DataGridViewColonnaOrigine.Name = "DataGridViewColonnaOrigine"
        Me.DataGridViewColonnaOrigine.ReadOnly = True
        Me.DataGridViewColonnaOrigine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewColonnaOrigine.Width = 120
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "1"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 26
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = "2"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.Width = 26
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.HeaderText = "3"
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Width = 26
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.HeaderText = "4"
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Width = 26
        '
        'DataGridViewImageColumn5
        '
        Me.DataGridViewImageColumn5.HeaderText = "5"
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        Me.DataGridViewImageColumn5.ReadOnly = True
        Me.DataGridViewImageColumn5.Width = 26
        '
        'DataGridViewImageColumn6
        '
        Me.DataGridViewImageColumn6.HeaderText = "6"
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.ReadOnly = True
        Me.DataGridViewImageColumn6.Width = 26
        '
        'DataGridViewImageColumn7
        '
        Me.DataGridViewImageColumn7.HeaderText = "7"
        Me.DataGridViewImageColumn7.Name = "DataGridViewImageColumn7"
        Me.DataGridViewImageColumn7.ReadOnly = True
        Me.DataGridViewImageColumn7.Width = 26
        '
        'DataGridViewImageColumn8
        '
        Me.DataGridViewImageColumn8.HeaderText = "8"
        Me.DataGridViewImageColumn8.Name = "DataGridViewImageColumn8"
        Me.DataGridViewImageColumn8.ReadOnly = True
        Me.DataGridViewImageColumn8.Width = 26
        '
        'DataGridViewImageColumn9
        '
        Me.DataGridViewImageColumn9.HeaderText = "9"
        Me.DataGridViewImageColumn9.Name = "DataGridViewImageColumn9"
        Me.DataGridViewImageColumn9.ReadOnly = True
        Me.DataGridViewImageColumn9.Width = 26
        '
        'DataGridViewImageColumn10
        '
        Me.DataGridViewImageColumn10.HeaderText = "10"
        Me.DataGridViewImageColumn10.Name = "DataGridViewImageColumn10"
        Me.DataGridViewImageColumn10.ReadOnly = True
        Me.DataGridViewImageColumn10.Width = 26
        '
        'DataGridViewImageColumn11
        '
        Me.DataGridViewImageColumn11.HeaderText = "11"
        Me.DataGridViewImageColumn11.Name = "DataGridViewImageColumn11"
        Me.DataGridViewImageColumn11.ReadOnly = True
        Me.DataGridViewImageColumn11.Width = 26
        '
        'DataGridViewImageColumn12
        '
        Me.DataGridViewImageColumn12.HeaderText = "12"
        Me.DataGridViewImageColumn12.Name = "DataGridViewImageColumn12"
        Me.DataGridViewImageColumn12.ReadOnly = True
        Me.DataGridViewImageColumn12.Width = 26
        '
        'DataGridViewImageColumn13
        '
        Me.DataGridViewImageColumn13.HeaderText = "13"
        Me.DataGridViewImageColumn13.Name = "DataGridViewImageColumn13"
        Me.DataGridViewImageColumn13.ReadOnly = True
        Me.DataGridViewImageColumn13.Width = 26
        '
        'DataGridViewImageColumn14
        '
        Me.DataGridViewImageColumn14.HeaderText = "14"
        Me.DataGridViewImageColumn14.Name = "DataGridViewImageColumn14"
        Me.DataGridViewImageColumn14.ReadOnly = True
        Me.DataGridViewImageColumn14.Width = 26
        '
        'DataGridViewImageColumn15
        '
        Me.DataGridViewImageColumn15.HeaderText = "15"
        Me.DataGridViewImageColumn15.Name = "DataGridViewImageColumn15"
        Me.DataGridViewImageColumn15.ReadOnly = True
        Me.DataGridViewImageColumn15.Width = 26
        '
        'DataGridViewImageColumn16
        '
        Me.DataGridViewImageColumn16.HeaderText = "16"
        Me.DataGridViewImageColumn16.Name = "DataGridViewImageColumn16"
        Me.DataGridViewImageColumn16.ReadOnly = True
        Me.DataGridViewImageColumn16.Width = 26
        '
        'DataGridViewImageColumn17
        '
        Me.DataGridViewImageColumn17.HeaderText = "17"
        Me.DataGridViewImageColumn17.Name = "DataGridViewImageColumn17"
        Me.DataGridViewImageColumn17.ReadOnly = True
        Me.DataGridViewImageColumn17.Width = 26
        '
        'DataGridViewImageColumn18
        '
        Me.DataGridViewImageColumn18.HeaderText = "18"
        Me.DataGridViewImageColumn18.Name = "DataGridViewImageColumn18"
        Me.DataGridViewImageColumn18.ReadOnly = True
        Me.DataGridViewImageColumn18.Width = 26
        '
        'DataGridViewImageColumn19
        '
        Me.DataGridViewImageColumn19.HeaderText = "19"
        Me.DataGridViewImageColumn19.Name = "DataGridViewImageColumn19"
        Me.DataGridViewImageColumn19.ReadOnly = True
        Me.DataGridViewImageColumn19.Width = 26
        '
        'DataGridViewImageColumn20
        '
        Me.DataGridViewImageColumn20.HeaderText = "20"
        Me.DataGridViewImageColumn20.Name = "DataGridViewImageColumn20"
        Me.DataGridViewImageColumn20.ReadOnly = True
        Me.DataGridViewImageColumn20.Width = 26
        '
        'DataGridViewImageColumn21
        '
        Me.DataGridViewImageColumn21.HeaderText = "21"
        Me.DataGridViewImageColumn21.Name = "DataGridViewImageColumn21"
        Me.DataGridViewImageColumn21.ReadOnly = True
        Me.DataGridViewImageColumn21.Width = 26
        '
        'DataGridViewImageColumn22
        '
        Me.DataGridViewImageColumn22.HeaderText = "22"
        Me.DataGridViewImageColumn22.Name = "DataGridViewImageColumn22"
        Me.DataGridViewImageColumn22.ReadOnly = True
        Me.DataGridViewImageColumn22.Width = 26
        '
        'DataGridViewImageColumn23
        '
        Me.DataGridViewImageColumn23.HeaderText = "23"
        Me.DataGridViewImageColumn23.Name = "DataGridViewImageColumn23"
        Me.DataGridViewImageColumn23.ReadOnly = True
        Me.DataGridViewImageColumn23.Width = 26
        '
        'DataGridViewImageColumn24
        '
        Me.DataGridViewImageColumn24.HeaderText = "24"
        Me.DataGridViewImageColumn24.Name = "DataGridViewImageColumn24"
        Me.DataGridViewImageColumn24.ReadOnly = True
        Me.DataGridViewImageColumn24.Width = 26
        '
        'DataGridViewImageColumn25
        '
        Me.DataGridViewImageColumn25.HeaderText = "25"
        Me.DataGridViewImageColumn25.Name = "DataGridViewImageColumn25"
        Me.DataGridViewImageColumn25.ReadOnly = True
        Me.DataGridViewImageColumn25.Width = 26
        '
        'DataGridViewImageColumn26
        '
        Me.DataGridViewImageColumn26.HeaderText = "26"
        Me.DataGridViewImageColumn26.Name = "DataGridViewImageColumn26"
        Me.DataGridViewImageColumn26.ReadOnly = True
        Me.DataGridViewImageColumn26.Width = 26
        '
        'DataGridViewImageColumn27
        '
        Me.DataGridViewImageColumn27.HeaderText = "27"
        Me.DataGridViewImageColumn27.Name = "DataGridViewImageColumn27"
        Me.DataGridViewImageColumn27.ReadOnly = True
        Me.DataGridViewImageColumn27.Width = 26
        '
        'DataGridViewImageColumn28
        '
        Me.DataGridViewImageColumn28.HeaderText = "28"
        Me.DataGridViewImageColumn28.Name = "DataGridViewImageColumn28"
        Me.DataGridViewImageColumn28.ReadOnly = True
        Me.DataGridViewImageColumn28.Width = 26
        '
        'DataGridViewImageColumn29
        '
        Me.DataGridViewImageColumn29.HeaderText = "29"
        Me.DataGridViewImageColumn29.Name = "DataGridViewImageColumn29"
        Me.DataGridViewImageColumn29.ReadOnly = True
        Me.DataGridViewImageColumn29.Width = 26
        '
        'DataGridViewImageColumn30
        '
        Me.DataGridViewImageColumn30.HeaderText = "30"
        Me.DataGridViewImageColumn30.Name = "DataGridViewImageColumn30"
        Me.DataGridViewImageColumn30.ReadOnly = True
        Me.DataGridViewImageColumn30.Width = 26
        '
        'DataGridViewImageColumn31
        '
        Me.DataGridViewImageColumn31.HeaderText = "31"
        Me.DataGridViewImageColumn31.Name = "DataGridViewImageColumn31"
        Me.DataGridViewImageColumn31.ReadOnly = True
        Me.DataGridViewImageColumn31.Width = 26
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        '_pbp_ExcelsiorStampe
        '
        Me._pbp_ExcelsiorStampe.BackColor = System.Drawing.Color.Transparent
        Me._pbp_ExcelsiorStampe.BackgroundImage = CType(resources.GetObject("_pbp_ExcelsiorStampe.BackgroundImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorStampe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_ExcelsiorStampe.CODE = ""
        Me._pbp_ExcelsiorStampe.DisableImage = CType(resources.GetObject("_pbp_ExcelsiorStampe.DisableImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorStampe.Location = New System.Drawing.Point(852, 662)
        Me._pbp_ExcelsiorStampe.MouseClickImage = CType(resources.GetObject("_pbp_ExcelsiorStampe.MouseClickImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorStampe.MouseHoverImage = CType(resources.GetObject("_pbp_ExcelsiorStampe.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorStampe.Name = "_pbp_ExcelsiorStampe"
        Me._pbp_ExcelsiorStampe.Size = New System.Drawing.Size(80, 70)
        Me._pbp_ExcelsiorStampe.TabIndex = 1115
        Me._pbp_ExcelsiorStampe.TabStop = False
        '
        '_pbp_ExcelsiorExit
        '
        Me._pbp_ExcelsiorExit.BackColor = System.Drawing.Color.Transparent
        Me._pbp_ExcelsiorExit.BackgroundImage = CType(resources.GetObject("_pbp_ExcelsiorExit.BackgroundImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_ExcelsiorExit.CODE = ""
        Me._pbp_ExcelsiorExit.DisableImage = CType(resources.GetObject("_pbp_ExcelsiorExit.DisableImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorExit.Location = New System.Drawing.Point(767, 662)
        Me._pbp_ExcelsiorExit.MouseClickImage = CType(resources.GetObject("_pbp_ExcelsiorExit.MouseClickImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorExit.MouseHoverImage = CType(resources.GetObject("_pbp_ExcelsiorExit.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorExit.Name = "_pbp_ExcelsiorExit"
        Me._pbp_ExcelsiorExit.Size = New System.Drawing.Size(80, 70)
        Me._pbp_ExcelsiorExit.TabIndex = 1114
        Me._pbp_ExcelsiorExit.TabStop = False
        '
        '_pbp_ExcelsiorLogin
        '
        Me._pbp_ExcelsiorLogin.BackColor = System.Drawing.Color.Transparent
        Me._pbp_ExcelsiorLogin.BackgroundImage = CType(resources.GetObject("_pbp_ExcelsiorLogin.BackgroundImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_ExcelsiorLogin.CODE = ""
        Me._pbp_ExcelsiorLogin.DisableImage = CType(resources.GetObject("_pbp_ExcelsiorLogin.DisableImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorLogin.Location = New System.Drawing.Point(937, 662)
        Me._pbp_ExcelsiorLogin.MouseClickImage = CType(resources.GetObject("_pbp_ExcelsiorLogin.MouseClickImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorLogin.MouseHoverImage = CType(resources.GetObject("_pbp_ExcelsiorLogin.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_ExcelsiorLogin.Name = "_pbp_ExcelsiorLogin"
        Me._pbp_ExcelsiorLogin.Size = New System.Drawing.Size(80, 70)
        Me._pbp_ExcelsiorLogin.TabIndex = 1113
        Me._pbp_ExcelsiorLogin.TabStop = False
        '
        '_btnMeseMeno
        '
        Me._btnMeseMeno.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnMeseMeno.ForeColor = System.Drawing.Color.White
        Me._btnMeseMeno.Location = New System.Drawing.Point(603, 657)
        Me._btnMeseMeno.Name = "_btnMeseMeno"
        Me._btnMeseMeno.Size = New System.Drawing.Size(29, 49)
        Me._btnMeseMeno.TabIndex = 1181
        Me._btnMeseMeno.Text = "<"
        Me._btnMeseMeno.UseVisualStyleBackColor = False
        '
        '_btnMesePiu
        '
        Me._btnMesePiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnMesePiu.ForeColor = System.Drawing.Color.White
        Me._btnMesePiu.Location = New System.Drawing.Point(721, 657)
        Me._btnMesePiu.Name = "_btnMesePiu"
        Me._btnMesePiu.Size = New System.Drawing.Size(29, 49)
        Me._btnMesePiu.TabIndex = 1182
        Me._btnMesePiu.Text = ">"
        Me._btnMesePiu.UseVisualStyleBackColor = False
        '
        'Z130_EXCELSIOR_Console
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._btnMesePiu)
        Me.Controls.Add(Me._btnMeseMeno)
        Me.Controls.Add(Me._dgvPlanningGeneral)
        Me.Controls.Add(Me._btn_ExcelsiorPlanningGeneral)
        Me.Controls.Add(Me._pcbPlBianca)
        Me.Controls.Add(Me._pcbPlGrigia)
        Me.Controls.Add(Me._pcbPlBlu)
        Me.Controls.Add(Me._pcbPlGiallo)
        Me.Controls.Add(Me._pcbPlRosso)
        Me.Controls.Add(Me._pcbPlVerde)
        Me.Controls.Add(Me._dgvPlanning)
        Me.Controls.Add(Me._pcb05)
        Me.Controls.Add(Me._pcb04)
        Me.Controls.Add(Me._pcb03)
        Me.Controls.Add(Me._pcb02)
        Me.Controls.Add(Me._pcb01)
        Me.Controls.Add(Me._btn_Excelsior_Normal)
        Me.Controls.Add(Me._btn_Excelsior_Impegni)
        Me.Controls.Add(Me._btn_Excelsior_Editor)
        Me.Controls.Add(Me.BTN050)
        Me.Controls.Add(Me.BTN049)
        Me.Controls.Add(Me.BTN048)
        Me.Controls.Add(Me.BTN047)
        Me.Controls.Add(Me.BTN046)
        Me.Controls.Add(Me.BTN045)
        Me.Controls.Add(Me.BTN044)
        Me.Controls.Add(Me.BTN043)
        Me.Controls.Add(Me.BTN042)
        Me.Controls.Add(Me.BTN041)
        Me.Controls.Add(Me.BTN040)
        Me.Controls.Add(Me.BTN039)
        Me.Controls.Add(Me.BTN038)
        Me.Controls.Add(Me.BTN037)
        Me.Controls.Add(Me.BTN036)
        Me.Controls.Add(Me.BTN035)
        Me.Controls.Add(Me.BTN034)
        Me.Controls.Add(Me.BTN033)
        Me.Controls.Add(Me.BTN032)
        Me.Controls.Add(Me.BTN031)
        Me.Controls.Add(Me.BTN030)
        Me.Controls.Add(Me.BTN029)
        Me.Controls.Add(Me.BTN028)
        Me.Controls.Add(Me.BTN027)
        Me.Controls.Add(Me.BTN026)
        Me.Controls.Add(Me.BTN025)
        Me.Controls.Add(Me.BTN024)
        Me.Controls.Add(Me.BTN023)
        Me.Controls.Add(Me.BTN022)
        Me.Controls.Add(Me.BTN021)
        Me.Controls.Add(Me.BTN020)
        Me.Controls.Add(Me.BTN019)
        Me.Controls.Add(Me.BTN018)
        Me.Controls.Add(Me.BTN017)
        Me.Controls.Add(Me.BTN016)
        Me.Controls.Add(Me.BTN015)
        Me.Controls.Add(Me.BTN014)
        Me.Controls.Add(Me.BTN013)
        Me.Controls.Add(Me.BTN012)
        Me.Controls.Add(Me.BTN011)
        Me.Controls.Add(Me.BTN010)
        Me.Controls.Add(Me.BTN009)
        Me.Controls.Add(Me.BTN008)
        Me.Controls.Add(Me.BTN007)
        Me.Controls.Add(Me.BTN006)
        Me.Controls.Add(Me.BTN005)
        Me.Controls.Add(Me.BTN004)
        Me.Controls.Add(Me.BTN003)
        Me.Controls.Add(Me.BTN002)
        Me.Controls.Add(Me.BTN001)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me._lblDesc03)
        Me.Controls.Add(Me._lblDesc02)
        Me.Controls.Add(Me._lblDesc01)
        Me.Controls.Add(Me._lbl_Cover_Up)
        Me.Controls.Add(Me._lbl_Cover_Dx)
        Me.Controls.Add(Me._lbl_Cover_Sx)
        Me.Controls.Add(Me._tbc_Excelsior)
        Me.Controls.Add(Me._pbp_ExcelsiorStampe)
        Me.Controls.Add(Me._pbp_ExcelsiorExit)
        Me.Controls.Add(Me._pbp_ExcelsiorLogin)
        Me.Name = "Z130_EXCELSIOR_Console"
        Me.Size = New System.Drawing.Size(1024, 740)
        Me._tbc_Excelsior.ResumeLayout(False)
        Me._tbp_Excelsior_Normal.ResumeLayout(False)
        Me._tbp_Excelsior_Impegni.ResumeLayout(False)
        Me._tbp_Excelsior_Editor.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvPlanning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlVerde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlRosso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlGiallo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlBlu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlGrigia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbPlBianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvPlanningGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_ExcelsiorStampe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_ExcelsiorExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_ExcelsiorLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
