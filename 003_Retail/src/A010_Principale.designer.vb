Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A010_Principale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._panInferiore = New System.Windows.Forms.Panel
        Me._pbp_X11 = New Retail.PictureBoxPlusTimer
        Me._pbp_T07_Check = New Retail.PictureBoxPlusChecked
        Me._pbp_X10 = New Retail.PictureBoxPlusTimer
        Me._pbp_X09 = New Retail.PictureBoxPlusTimer
        Me._pbp_X08 = New Retail.PictureBoxPlus
        Me._pbp_X07_Timer = New Retail.PictureBoxPlusTimer
        Me._pbp_LOGIN = New Retail.PictureBoxPlus
        Me._pbp_X05 = New Retail.PictureBoxPlus
        Me._pbp_X04 = New Retail.PictureBoxPlus
        Me._pbp_X03 = New Retail.PictureBoxPlus
        Me._pbp_X02 = New Retail.PictureBoxPlusTimer
        Me._pbp_X01 = New Retail.PictureBoxPlus
        Me._btnTEST = New System.Windows.Forms.Button
        Me._panBarraTitolo = New System.Windows.Forms.Panel
        Me._lblMessaggiTemporanei = New System.Windows.Forms.Label
        Me._pcbWEBUPDATE = New System.Windows.Forms.PictureBox
        Me._lblWarningFatture = New System.Windows.Forms.Label
        Me._pbp_CloseForm = New Retail.PictureBoxPlus
        Me._pbp_MinimizeForm = New Retail.PictureBoxPlus
        Me._lblBarraTitolo = New System.Windows.Forms.Label
        Me._panSinistro = New System.Windows.Forms.Panel
        Me._pbp_S14 = New Retail.PictureBoxPlus
        Me._pbp_S13 = New Retail.PictureBoxPlus
        Me._pbp_S12 = New Retail.PictureBoxPlus
        Me._pbp_S11 = New Retail.PictureBoxPlus
        Me._pbp_S10 = New Retail.PictureBoxPlus
        Me._pbp_S09 = New Retail.PictureBoxPlus
        Me._pbp_S08 = New Retail.PictureBoxPlus
        Me._pbp_S07 = New Retail.PictureBoxPlus
        Me._pbp_S06 = New Retail.PictureBoxPlus
        Me._pbp_S05 = New Retail.PictureBoxPlus
        Me._pbp_S04 = New Retail.PictureBoxPlus
        Me._pbp_S03 = New Retail.PictureBoxPlus
        Me._pbp_S02 = New Retail.PictureBoxPlus
        Me._pbp_S01 = New Retail.PictureBoxPlus
        Me._timerTastiera = New System.Windows.Forms.Timer(Me.components)
        Me._panComandiVendita = New System.Windows.Forms.Panel
        Me._pbp_X12 = New Retail.PictureBoxPlusTimer
        Me._pbp_T11_Timer = New Retail.PictureBoxPlusTimer
        Me._pbp_T14 = New Retail.PictureBoxPlus
        Me._pbp_T13 = New Retail.PictureBoxPlus
        Me._pbp_T12 = New Retail.PictureBoxPlus
        Me._pbp_T10 = New Retail.PictureBoxPlus
        Me._pbp_T09 = New Retail.PictureBoxPlus
        Me._pbp_T08_Timer = New Retail.PictureBoxPlusTimer
        Me._pbp_T06 = New Retail.PictureBoxPlus
        Me._pbp_T05 = New Retail.PictureBoxPlusTimer
        Me._pbp_T04 = New Retail.PictureBoxPlusTimer
        Me._pbp_T03_Timer = New Retail.PictureBoxPlusTimer
        Me._pbp_T02 = New Retail.PictureBoxPlus
        Me._pbp_T01 = New Retail.PictureBoxPlus
        Me._timerShareware = New System.Windows.Forms.Timer(Me.components)
        Me._timerTesto = New System.Windows.Forms.Timer(Me.components)
        Me._timerSafePay = New System.Windows.Forms.Timer(Me.components)
        Me._timerEdicola = New System.Windows.Forms.Timer(Me.components)
        Me._timerInattivita = New System.Windows.Forms.Timer(Me.components)
        Me._dgvPlanningSELRILIA = New System.Windows.Forms.DataGridView
        Me.Col00 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col01 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col02 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col03 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col04 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col05 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col06 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col07 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col08 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col09 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._dgvPlanningGeneralSELRILIA = New System.Windows.Forms.DataGridView
        Me.DataGridViewColonnaOrigine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A025_ContoSuddiviso1 = New Retail.A025_ContoSuddiviso
        Me.A019_TouchTabacchi1 = New Retail.A019_TouchTabacchi
        Me._panSELRILIAConsole = New Retail.Z030_SELRILIA_Console
        Me._panEXCELSIORConsole = New Retail.Z130_EXCELSIOR_Console
        Me.A018_SplitScontrino1 = New Retail.A018_SplitScontrino
        Me.A180_MapTouch1 = New Retail.A180_MapTouch
        Me.A017_VenditaLibera1 = New Retail.A017_VenditaLibera
        Me.A016_EdicolaBoundleTouch1 = New Retail.A016_EdicolaBoundleTouch
        Me.A013_Touch1 = New Retail.A013_Touch
        Me.A012_Scontrino1 = New Retail.A012_Scontrino
        Me.PCB_EGE = New Retail.PictureBox_TortavioGraphicsEngine
        Me._timerWEBUPDATE = New System.Windows.Forms.Timer(Me.components)
        Me._panInferiore.SuspendLayout()
        CType(Me._pbp_X11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X07_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_LOGIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panBarraTitolo.SuspendLayout()
        CType(Me._pcbWEBUPDATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_CloseForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_MinimizeForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panSinistro.SuspendLayout()
        CType(Me._pbp_S14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panComandiVendita.SuspendLayout()
        CType(Me._pbp_X12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T08_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T03_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvPlanningSELRILIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvPlanningGeneralSELRILIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCB_EGE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_panInferiore
        '
        Me._panInferiore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panInferiore.Controls.Add(Me._pbp_X11)
        Me._panInferiore.Controls.Add(Me._pbp_T07_Check)
        Me._panInferiore.Controls.Add(Me._pbp_X10)
        Me._panInferiore.Controls.Add(Me._pbp_X09)
        Me._panInferiore.Controls.Add(Me._pbp_X08)
        Me._panInferiore.Controls.Add(Me._pbp_X07_Timer)
        Me._panInferiore.Controls.Add(Me._pbp_LOGIN)
        Me._panInferiore.Controls.Add(Me._pbp_X05)
        Me._panInferiore.Controls.Add(Me._pbp_X04)
        Me._panInferiore.Controls.Add(Me._pbp_X03)
        Me._panInferiore.Controls.Add(Me._pbp_X02)
        Me._panInferiore.Controls.Add(Me._pbp_X01)
        Me._panInferiore.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._panInferiore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panInferiore.Location = New System.Drawing.Point(0, 688)
        Me._panInferiore.Name = "_panInferiore"
        Me._panInferiore.Size = New System.Drawing.Size(1024, 80)
        Me._panInferiore.TabIndex = 17
        '
        '_pbp_X11
        '
        Me._pbp_X11.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X11.BackgroundImage = CType(resources.GetObject("_pbp_X11.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X11.CODE = ""
        Me._pbp_X11.DisableImage = CType(resources.GetObject("_pbp_X11.DisableImage"), System.Drawing.Image)
        Me._pbp_X11.Location = New System.Drawing.Point(172, 3)
        Me._pbp_X11.LONGCLICK = 1000
        Me._pbp_X11.MouseClickImage = CType(resources.GetObject("_pbp_X11.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X11.MouseHoverImage = CType(resources.GetObject("_pbp_X11.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X11.Name = "_pbp_X11"
        Me._pbp_X11.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X11.TabIndex = 1070
        Me._pbp_X11.TabStop = False
        '
        '_pbp_T07_Check
        '
        Me._pbp_T07_Check.A0_BackImage = CType(resources.GetObject("_pbp_T07_Check.A0_BackImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A1_BackImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A2_MouseHoverImage = CType(resources.GetObject("_pbp_T07_Check.A2_MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A4_MouseClickImage = CType(resources.GetObject("_pbp_T07_Check.A4_MouseClickImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A5_MouseClickImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A6_DisableImage = CType(resources.GetObject("_pbp_T07_Check.A6_DisableImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A7_DisableImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.BackgroundImage = CType(resources.GetObject("_pbp_T07_Check.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T07_Check.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T07_Check.Checked = False
        Me._pbp_T07_Check.CODE = ""
        Me._pbp_T07_Check.Location = New System.Drawing.Point(87, 3)
        Me._pbp_T07_Check.Name = "_pbp_T07_Check"
        Me._pbp_T07_Check.SHIFTMODE = 1
        Me._pbp_T07_Check.Size = New System.Drawing.Size(80, 70)
        Me._pbp_T07_Check.TabIndex = 1063
        Me._pbp_T07_Check.TabStop = False
        '
        '_pbp_X10
        '
        Me._pbp_X10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X10.BackgroundImage = CType(resources.GetObject("_pbp_X10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X10.CODE = ""
        Me._pbp_X10.DisableImage = CType(resources.GetObject("_pbp_X10.DisableImage"), System.Drawing.Image)
        Me._pbp_X10.Location = New System.Drawing.Point(2, 3)
        Me._pbp_X10.LONGCLICK = 1000
        Me._pbp_X10.MouseClickImage = CType(resources.GetObject("_pbp_X10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X10.MouseHoverImage = CType(resources.GetObject("_pbp_X10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X10.Name = "_pbp_X10"
        Me._pbp_X10.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X10.TabIndex = 1069
        Me._pbp_X10.TabStop = False
        '
        '_pbp_X09
        '
        Me._pbp_X09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X09.BackgroundImage = CType(resources.GetObject("_pbp_X09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X09.CODE = ""
        Me._pbp_X09.DisableImage = CType(resources.GetObject("_pbp_X09.DisableImage"), System.Drawing.Image)
        Me._pbp_X09.Location = New System.Drawing.Point(257, 3)
        Me._pbp_X09.LONGCLICK = 1000
        Me._pbp_X09.MouseClickImage = CType(resources.GetObject("_pbp_X09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X09.MouseHoverImage = CType(resources.GetObject("_pbp_X09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X09.Name = "_pbp_X09"
        Me._pbp_X09.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X09.TabIndex = 1068
        Me._pbp_X09.TabStop = False
        '
        '_pbp_X08
        '
        Me._pbp_X08.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X08.BackgroundImage = CType(resources.GetObject("_pbp_X08.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X08.CODE = ""
        Me._pbp_X08.DisableImage = CType(resources.GetObject("_pbp_X08.DisableImage"), System.Drawing.Image)
        Me._pbp_X08.Location = New System.Drawing.Point(342, 3)
        Me._pbp_X08.MouseClickImage = CType(resources.GetObject("_pbp_X08.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X08.MouseHoverImage = CType(resources.GetObject("_pbp_X08.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X08.Name = "_pbp_X08"
        Me._pbp_X08.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X08.TabIndex = 1067
        Me._pbp_X08.TabStop = False
        '
        '_pbp_X07_Timer
        '
        Me._pbp_X07_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X07_Timer.BackgroundImage = CType(resources.GetObject("_pbp_X07_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X07_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X07_Timer.CODE = ""
        Me._pbp_X07_Timer.DisableImage = CType(resources.GetObject("_pbp_X07_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_X07_Timer.Location = New System.Drawing.Point(427, 3)
        Me._pbp_X07_Timer.LONGCLICK = 1000
        Me._pbp_X07_Timer.MouseClickImage = CType(resources.GetObject("_pbp_X07_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X07_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_X07_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X07_Timer.Name = "_pbp_X07_Timer"
        Me._pbp_X07_Timer.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X07_Timer.TabIndex = 1066
        Me._pbp_X07_Timer.TabStop = False
        '
        '_pbp_LOGIN
        '
        Me._pbp_LOGIN.BackColor = System.Drawing.Color.Transparent
        Me._pbp_LOGIN.BackgroundImage = CType(resources.GetObject("_pbp_LOGIN.BackgroundImage"), System.Drawing.Image)
        Me._pbp_LOGIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_LOGIN.CODE = ""
        Me._pbp_LOGIN.DisableImage = CType(resources.GetObject("_pbp_LOGIN.DisableImage"), System.Drawing.Image)
        Me._pbp_LOGIN.Location = New System.Drawing.Point(937, 3)
        Me._pbp_LOGIN.MouseClickImage = CType(resources.GetObject("_pbp_LOGIN.MouseClickImage"), System.Drawing.Image)
        Me._pbp_LOGIN.MouseHoverImage = CType(resources.GetObject("_pbp_LOGIN.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_LOGIN.Name = "_pbp_LOGIN"
        Me._pbp_LOGIN.Size = New System.Drawing.Size(80, 70)
        Me._pbp_LOGIN.TabIndex = 1063
        Me._pbp_LOGIN.TabStop = False
        '
        '_pbp_X05
        '
        Me._pbp_X05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X05.BackgroundImage = CType(resources.GetObject("_pbp_X05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X05.CODE = ""
        Me._pbp_X05.DisableImage = CType(resources.GetObject("_pbp_X05.DisableImage"), System.Drawing.Image)
        Me._pbp_X05.Location = New System.Drawing.Point(852, 3)
        Me._pbp_X05.MouseClickImage = CType(resources.GetObject("_pbp_X05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X05.MouseHoverImage = CType(resources.GetObject("_pbp_X05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X05.Name = "_pbp_X05"
        Me._pbp_X05.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X05.TabIndex = 1062
        Me._pbp_X05.TabStop = False
        '
        '_pbp_X04
        '
        Me._pbp_X04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X04.BackgroundImage = CType(resources.GetObject("_pbp_X04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X04.CODE = ""
        Me._pbp_X04.DisableImage = CType(resources.GetObject("_pbp_X04.DisableImage"), System.Drawing.Image)
        Me._pbp_X04.Location = New System.Drawing.Point(767, 3)
        Me._pbp_X04.MouseClickImage = CType(resources.GetObject("_pbp_X04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X04.MouseHoverImage = CType(resources.GetObject("_pbp_X04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X04.Name = "_pbp_X04"
        Me._pbp_X04.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X04.TabIndex = 1061
        Me._pbp_X04.TabStop = False
        '
        '_pbp_X03
        '
        Me._pbp_X03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X03.BackgroundImage = CType(resources.GetObject("_pbp_X03.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X03.CODE = ""
        Me._pbp_X03.DisableImage = CType(resources.GetObject("_pbp_X03.DisableImage"), System.Drawing.Image)
        Me._pbp_X03.Location = New System.Drawing.Point(682, 3)
        Me._pbp_X03.MouseClickImage = CType(resources.GetObject("_pbp_X03.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X03.MouseHoverImage = CType(resources.GetObject("_pbp_X03.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X03.Name = "_pbp_X03"
        Me._pbp_X03.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X03.TabIndex = 1060
        Me._pbp_X03.TabStop = False
        '
        '_pbp_X02
        '
        Me._pbp_X02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X02.BackgroundImage = CType(resources.GetObject("_pbp_X02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X02.CODE = ""
        Me._pbp_X02.DisableImage = CType(resources.GetObject("_pbp_X02.DisableImage"), System.Drawing.Image)
        Me._pbp_X02.Location = New System.Drawing.Point(597, 3)
        Me._pbp_X02.LONGCLICK = 1000
        Me._pbp_X02.MouseClickImage = CType(resources.GetObject("_pbp_X02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X02.MouseHoverImage = CType(resources.GetObject("_pbp_X02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X02.Name = "_pbp_X02"
        Me._pbp_X02.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X02.TabIndex = 1059
        Me._pbp_X02.TabStop = False
        '
        '_pbp_X01
        '
        Me._pbp_X01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X01.BackgroundImage = CType(resources.GetObject("_pbp_X01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X01.CODE = ""
        Me._pbp_X01.DisableImage = CType(resources.GetObject("_pbp_X01.DisableImage"), System.Drawing.Image)
        Me._pbp_X01.Location = New System.Drawing.Point(512, 3)
        Me._pbp_X01.MouseClickImage = CType(resources.GetObject("_pbp_X01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X01.MouseHoverImage = CType(resources.GetObject("_pbp_X01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X01.Name = "_pbp_X01"
        Me._pbp_X01.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X01.TabIndex = 1049
        Me._pbp_X01.TabStop = False
        '
        '_btnTEST
        '
        Me._btnTEST.BackColor = System.Drawing.Color.Red
        Me._btnTEST.ForeColor = System.Drawing.Color.White
        Me._btnTEST.Location = New System.Drawing.Point(464, 3)
        Me._btnTEST.Name = "_btnTEST"
        Me._btnTEST.Size = New System.Drawing.Size(42, 22)
        Me._btnTEST.TabIndex = 1065
        Me._btnTEST.Text = "TEST"
        Me._btnTEST.UseVisualStyleBackColor = False
        Me._btnTEST.Visible = False
        '
        '_panBarraTitolo
        '
        Me._panBarraTitolo.BackColor = System.Drawing.Color.Transparent
        Me._panBarraTitolo.BackgroundImage = CType(resources.GetObject("_panBarraTitolo.BackgroundImage"), System.Drawing.Image)
        Me._panBarraTitolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._panBarraTitolo.Controls.Add(Me._lblMessaggiTemporanei)
        Me._panBarraTitolo.Controls.Add(Me._pcbWEBUPDATE)
        Me._panBarraTitolo.Controls.Add(Me._btnTEST)
        Me._panBarraTitolo.Controls.Add(Me._lblWarningFatture)
        Me._panBarraTitolo.Controls.Add(Me._pbp_CloseForm)
        Me._panBarraTitolo.Controls.Add(Me._pbp_MinimizeForm)
        Me._panBarraTitolo.Controls.Add(Me._lblBarraTitolo)
        Me._panBarraTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me._panBarraTitolo.Location = New System.Drawing.Point(0, 0)
        Me._panBarraTitolo.Name = "_panBarraTitolo"
        Me._panBarraTitolo.Size = New System.Drawing.Size(1024, 28)
        Me._panBarraTitolo.TabIndex = 19
        '
        '_lblMessaggiTemporanei
        '
        Me._lblMessaggiTemporanei.BackColor = System.Drawing.Color.Red
        Me._lblMessaggiTemporanei.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMessaggiTemporanei.ForeColor = System.Drawing.Color.White
        Me._lblMessaggiTemporanei.Location = New System.Drawing.Point(6, 6)
        Me._lblMessaggiTemporanei.Name = "_lblMessaggiTemporanei"
        Me._lblMessaggiTemporanei.Size = New System.Drawing.Size(452, 16)
        Me._lblMessaggiTemporanei.TabIndex = 1068
        Me._lblMessaggiTemporanei.Text = "MESSAGGI TEMPORANEI"
        Me._lblMessaggiTemporanei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblMessaggiTemporanei.Visible = False
        '
        '_pcbWEBUPDATE
        '
        Me._pcbWEBUPDATE.BackgroundImage = CType(resources.GetObject("_pcbWEBUPDATE.BackgroundImage"), System.Drawing.Image)
        Me._pcbWEBUPDATE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbWEBUPDATE.Location = New System.Drawing.Point(926, 2)
        Me._pcbWEBUPDATE.Name = "_pcbWEBUPDATE"
        Me._pcbWEBUPDATE.Size = New System.Drawing.Size(24, 22)
        Me._pcbWEBUPDATE.TabIndex = 1067
        Me._pcbWEBUPDATE.TabStop = False
        '
        '_lblWarningFatture
        '
        Me._lblWarningFatture.BackColor = System.Drawing.Color.Yellow
        Me._lblWarningFatture.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblWarningFatture.ForeColor = System.Drawing.Color.Black
        Me._lblWarningFatture.Location = New System.Drawing.Point(512, 6)
        Me._lblWarningFatture.Name = "_lblWarningFatture"
        Me._lblWarningFatture.Size = New System.Drawing.Size(408, 16)
        Me._lblWarningFatture.TabIndex = 1066
        Me._lblWarningFatture.Text = "Sono presenti documenti non inviati da più di X ore!"
        Me._lblWarningFatture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblWarningFatture.Visible = False
        '
        '_pbp_CloseForm
        '
        Me._pbp_CloseForm.BackColor = System.Drawing.Color.Transparent
        Me._pbp_CloseForm.BackgroundImage = CType(resources.GetObject("_pbp_CloseForm.BackgroundImage"), System.Drawing.Image)
        Me._pbp_CloseForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_CloseForm.CODE = ""
        Me._pbp_CloseForm.DisableImage = Nothing
        Me._pbp_CloseForm.Location = New System.Drawing.Point(989, 2)
        Me._pbp_CloseForm.MouseClickImage = CType(resources.GetObject("_pbp_CloseForm.MouseClickImage"), System.Drawing.Image)
        Me._pbp_CloseForm.MouseHoverImage = CType(resources.GetObject("_pbp_CloseForm.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_CloseForm.Name = "_pbp_CloseForm"
        Me._pbp_CloseForm.Size = New System.Drawing.Size(24, 24)
        Me._pbp_CloseForm.TabIndex = 24
        Me._pbp_CloseForm.TabStop = False
        '
        '_pbp_MinimizeForm
        '
        Me._pbp_MinimizeForm.BackColor = System.Drawing.Color.Transparent
        Me._pbp_MinimizeForm.BackgroundImage = CType(resources.GetObject("_pbp_MinimizeForm.BackgroundImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_MinimizeForm.CODE = ""
        Me._pbp_MinimizeForm.DisableImage = Nothing
        Me._pbp_MinimizeForm.Location = New System.Drawing.Point(956, 2)
        Me._pbp_MinimizeForm.MouseClickImage = CType(resources.GetObject("_pbp_MinimizeForm.MouseClickImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.MouseHoverImage = CType(resources.GetObject("_pbp_MinimizeForm.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.Name = "_pbp_MinimizeForm"
        Me._pbp_MinimizeForm.Size = New System.Drawing.Size(24, 24)
        Me._pbp_MinimizeForm.TabIndex = 23
        Me._pbp_MinimizeForm.TabStop = False
        '
        '_lblBarraTitolo
        '
        Me._lblBarraTitolo.BackColor = System.Drawing.Color.Transparent
        Me._lblBarraTitolo.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBarraTitolo.ForeColor = System.Drawing.Color.White
        Me._lblBarraTitolo.Location = New System.Drawing.Point(12, 5)
        Me._lblBarraTitolo.Name = "_lblBarraTitolo"
        Me._lblBarraTitolo.Size = New System.Drawing.Size(935, 16)
        Me._lblBarraTitolo.TabIndex = 21
        Me._lblBarraTitolo.Text = "BELNEZA Retail Software 5.00"
        Me._lblBarraTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_panSinistro
        '
        Me._panSinistro.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panSinistro.Controls.Add(Me._pbp_S14)
        Me._panSinistro.Controls.Add(Me._pbp_S13)
        Me._panSinistro.Controls.Add(Me._pbp_S12)
        Me._panSinistro.Controls.Add(Me._pbp_S11)
        Me._panSinistro.Controls.Add(Me._pbp_S10)
        Me._panSinistro.Controls.Add(Me._pbp_S09)
        Me._panSinistro.Controls.Add(Me._pbp_S08)
        Me._panSinistro.Controls.Add(Me._pbp_S07)
        Me._panSinistro.Controls.Add(Me._pbp_S06)
        Me._panSinistro.Controls.Add(Me._pbp_S05)
        Me._panSinistro.Controls.Add(Me._pbp_S04)
        Me._panSinistro.Controls.Add(Me._pbp_S03)
        Me._panSinistro.Controls.Add(Me._pbp_S02)
        Me._panSinistro.Controls.Add(Me._pbp_S01)
        Me._panSinistro.Dock = System.Windows.Forms.DockStyle.Left
        Me._panSinistro.Location = New System.Drawing.Point(0, 28)
        Me._panSinistro.Name = "_panSinistro"
        Me._panSinistro.Size = New System.Drawing.Size(170, 660)
        Me._panSinistro.TabIndex = 21
        '
        '_pbp_S14
        '
        Me._pbp_S14.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S14.BackgroundImage = CType(resources.GetObject("_pbp_S14.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S14.CODE = ""
        Me._pbp_S14.DisableImage = CType(resources.GetObject("_pbp_S14.DisableImage"), System.Drawing.Image)
        Me._pbp_S14.Location = New System.Drawing.Point(86, 561)
        Me._pbp_S14.MouseClickImage = CType(resources.GetObject("_pbp_S14.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S14.MouseHoverImage = CType(resources.GetObject("_pbp_S14.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S14.Name = "_pbp_S14"
        Me._pbp_S14.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S14.TabIndex = 1048
        Me._pbp_S14.TabStop = False
        '
        '_pbp_S13
        '
        Me._pbp_S13.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S13.BackgroundImage = CType(resources.GetObject("_pbp_S13.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S13.CODE = ""
        Me._pbp_S13.DisableImage = CType(resources.GetObject("_pbp_S13.DisableImage"), System.Drawing.Image)
        Me._pbp_S13.Location = New System.Drawing.Point(3, 561)
        Me._pbp_S13.MouseClickImage = CType(resources.GetObject("_pbp_S13.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S13.MouseHoverImage = CType(resources.GetObject("_pbp_S13.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S13.Name = "_pbp_S13"
        Me._pbp_S13.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S13.TabIndex = 1047
        Me._pbp_S13.TabStop = False
        '
        '_pbp_S12
        '
        Me._pbp_S12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S12.BackgroundImage = CType(resources.GetObject("_pbp_S12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S12.CODE = ""
        Me._pbp_S12.DisableImage = CType(resources.GetObject("_pbp_S12.DisableImage"), System.Drawing.Image)
        Me._pbp_S12.Location = New System.Drawing.Point(86, 468)
        Me._pbp_S12.MouseClickImage = CType(resources.GetObject("_pbp_S12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S12.MouseHoverImage = CType(resources.GetObject("_pbp_S12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S12.Name = "_pbp_S12"
        Me._pbp_S12.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S12.TabIndex = 1046
        Me._pbp_S12.TabStop = False
        '
        '_pbp_S11
        '
        Me._pbp_S11.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S11.BackgroundImage = CType(resources.GetObject("_pbp_S11.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S11.CODE = ""
        Me._pbp_S11.DisableImage = CType(resources.GetObject("_pbp_S11.DisableImage"), System.Drawing.Image)
        Me._pbp_S11.Location = New System.Drawing.Point(3, 468)
        Me._pbp_S11.MouseClickImage = CType(resources.GetObject("_pbp_S11.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S11.MouseHoverImage = CType(resources.GetObject("_pbp_S11.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S11.Name = "_pbp_S11"
        Me._pbp_S11.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S11.TabIndex = 1045
        Me._pbp_S11.TabStop = False
        '
        '_pbp_S10
        '
        Me._pbp_S10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S10.BackgroundImage = CType(resources.GetObject("_pbp_S10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S10.CODE = ""
        Me._pbp_S10.DisableImage = CType(resources.GetObject("_pbp_S10.DisableImage"), System.Drawing.Image)
        Me._pbp_S10.Location = New System.Drawing.Point(86, 375)
        Me._pbp_S10.MouseClickImage = CType(resources.GetObject("_pbp_S10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S10.MouseHoverImage = CType(resources.GetObject("_pbp_S10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S10.Name = "_pbp_S10"
        Me._pbp_S10.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S10.TabIndex = 1044
        Me._pbp_S10.TabStop = False
        '
        '_pbp_S09
        '
        Me._pbp_S09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S09.BackgroundImage = CType(resources.GetObject("_pbp_S09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S09.CODE = ""
        Me._pbp_S09.DisableImage = CType(resources.GetObject("_pbp_S09.DisableImage"), System.Drawing.Image)
        Me._pbp_S09.Location = New System.Drawing.Point(3, 375)
        Me._pbp_S09.MouseClickImage = CType(resources.GetObject("_pbp_S09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S09.MouseHoverImage = CType(resources.GetObject("_pbp_S09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S09.Name = "_pbp_S09"
        Me._pbp_S09.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S09.TabIndex = 1043
        Me._pbp_S09.TabStop = False
        '
        '_pbp_S08
        '
        Me._pbp_S08.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S08.BackgroundImage = CType(resources.GetObject("_pbp_S08.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S08.CODE = ""
        Me._pbp_S08.DisableImage = CType(resources.GetObject("_pbp_S08.DisableImage"), System.Drawing.Image)
        Me._pbp_S08.Location = New System.Drawing.Point(86, 282)
        Me._pbp_S08.MouseClickImage = CType(resources.GetObject("_pbp_S08.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S08.MouseHoverImage = CType(resources.GetObject("_pbp_S08.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S08.Name = "_pbp_S08"
        Me._pbp_S08.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S08.TabIndex = 1042
        Me._pbp_S08.TabStop = False
        '
        '_pbp_S07
        '
        Me._pbp_S07.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S07.BackgroundImage = CType(resources.GetObject("_pbp_S07.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S07.CODE = ""
        Me._pbp_S07.DisableImage = CType(resources.GetObject("_pbp_S07.DisableImage"), System.Drawing.Image)
        Me._pbp_S07.Location = New System.Drawing.Point(3, 282)
        Me._pbp_S07.MouseClickImage = CType(resources.GetObject("_pbp_S07.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S07.MouseHoverImage = CType(resources.GetObject("_pbp_S07.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S07.Name = "_pbp_S07"
        Me._pbp_S07.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S07.TabIndex = 1041
        Me._pbp_S07.TabStop = False
        '
        '_pbp_S06
        '
        Me._pbp_S06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S06.BackgroundImage = CType(resources.GetObject("_pbp_S06.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S06.CODE = ""
        Me._pbp_S06.DisableImage = CType(resources.GetObject("_pbp_S06.DisableImage"), System.Drawing.Image)
        Me._pbp_S06.Location = New System.Drawing.Point(86, 189)
        Me._pbp_S06.MouseClickImage = CType(resources.GetObject("_pbp_S06.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S06.MouseHoverImage = CType(resources.GetObject("_pbp_S06.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S06.Name = "_pbp_S06"
        Me._pbp_S06.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S06.TabIndex = 1040
        Me._pbp_S06.TabStop = False
        '
        '_pbp_S05
        '
        Me._pbp_S05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S05.BackgroundImage = CType(resources.GetObject("_pbp_S05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S05.CODE = ""
        Me._pbp_S05.DisableImage = CType(resources.GetObject("_pbp_S05.DisableImage"), System.Drawing.Image)
        Me._pbp_S05.Location = New System.Drawing.Point(3, 189)
        Me._pbp_S05.MouseClickImage = CType(resources.GetObject("_pbp_S05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S05.MouseHoverImage = CType(resources.GetObject("_pbp_S05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S05.Name = "_pbp_S05"
        Me._pbp_S05.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S05.TabIndex = 1039
        Me._pbp_S05.TabStop = False
        '
        '_pbp_S04
        '
        Me._pbp_S04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S04.BackgroundImage = CType(resources.GetObject("_pbp_S04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S04.CODE = ""
        Me._pbp_S04.DisableImage = CType(resources.GetObject("_pbp_S04.DisableImage"), System.Drawing.Image)
        Me._pbp_S04.Location = New System.Drawing.Point(86, 96)
        Me._pbp_S04.MouseClickImage = CType(resources.GetObject("_pbp_S04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S04.MouseHoverImage = CType(resources.GetObject("_pbp_S04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S04.Name = "_pbp_S04"
        Me._pbp_S04.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S04.TabIndex = 1038
        Me._pbp_S04.TabStop = False
        '
        '_pbp_S03
        '
        Me._pbp_S03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S03.BackgroundImage = CType(resources.GetObject("_pbp_S03.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S03.CODE = ""
        Me._pbp_S03.DisableImage = CType(resources.GetObject("_pbp_S03.DisableImage"), System.Drawing.Image)
        Me._pbp_S03.Location = New System.Drawing.Point(3, 96)
        Me._pbp_S03.MouseClickImage = CType(resources.GetObject("_pbp_S03.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S03.MouseHoverImage = CType(resources.GetObject("_pbp_S03.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S03.Name = "_pbp_S03"
        Me._pbp_S03.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S03.TabIndex = 1037
        Me._pbp_S03.TabStop = False
        '
        '_pbp_S02
        '
        Me._pbp_S02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S02.BackgroundImage = CType(resources.GetObject("_pbp_S02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S02.CODE = ""
        Me._pbp_S02.DisableImage = CType(resources.GetObject("_pbp_S02.DisableImage"), System.Drawing.Image)
        Me._pbp_S02.Location = New System.Drawing.Point(86, 3)
        Me._pbp_S02.MouseClickImage = CType(resources.GetObject("_pbp_S02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S02.MouseHoverImage = CType(resources.GetObject("_pbp_S02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S02.Name = "_pbp_S02"
        Me._pbp_S02.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S02.TabIndex = 1036
        Me._pbp_S02.TabStop = False
        '
        '_pbp_S01
        '
        Me._pbp_S01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S01.BackgroundImage = CType(resources.GetObject("_pbp_S01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S01.CODE = "A01"
        Me._pbp_S01.DisableImage = CType(resources.GetObject("_pbp_S01.DisableImage"), System.Drawing.Image)
        Me._pbp_S01.Location = New System.Drawing.Point(3, 3)
        Me._pbp_S01.MouseClickImage = CType(resources.GetObject("_pbp_S01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S01.MouseHoverImage = CType(resources.GetObject("_pbp_S01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S01.Name = "_pbp_S01"
        Me._pbp_S01.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._pbp_S01.TabIndex = 23
        Me._pbp_S01.TabStop = False
        '
        '_timerTastiera
        '
        Me._timerTastiera.Enabled = True
        '
        '_panComandiVendita
        '
        Me._panComandiVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panComandiVendita.Controls.Add(Me._pbp_X12)
        Me._panComandiVendita.Controls.Add(Me._pbp_T11_Timer)
        Me._panComandiVendita.Controls.Add(Me._pbp_T14)
        Me._panComandiVendita.Controls.Add(Me._pbp_T13)
        Me._panComandiVendita.Controls.Add(Me._pbp_T12)
        Me._panComandiVendita.Controls.Add(Me._pbp_T10)
        Me._panComandiVendita.Controls.Add(Me._pbp_T09)
        Me._panComandiVendita.Controls.Add(Me._pbp_T08_Timer)
        Me._panComandiVendita.Controls.Add(Me._pbp_T06)
        Me._panComandiVendita.Controls.Add(Me._pbp_T05)
        Me._panComandiVendita.Controls.Add(Me._pbp_T04)
        Me._panComandiVendita.Controls.Add(Me._pbp_T03_Timer)
        Me._panComandiVendita.Controls.Add(Me._pbp_T02)
        Me._panComandiVendita.Controls.Add(Me._pbp_T01)
        Me._panComandiVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panComandiVendita.Location = New System.Drawing.Point(0, 28)
        Me._panComandiVendita.Name = "_panComandiVendita"
        Me._panComandiVendita.Size = New System.Drawing.Size(1024, 80)
        Me._panComandiVendita.TabIndex = 23
        Me._panComandiVendita.Visible = False
        '
        '_pbp_X12
        '
        Me._pbp_X12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X12.BackgroundImage = CType(resources.GetObject("_pbp_X12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X12.CODE = ""
        Me._pbp_X12.DisableImage = CType(resources.GetObject("_pbp_X12.DisableImage"), System.Drawing.Image)
        Me._pbp_X12.Location = New System.Drawing.Point(439, 3)
        Me._pbp_X12.LONGCLICK = 1000
        Me._pbp_X12.MouseClickImage = CType(resources.GetObject("_pbp_X12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X12.MouseHoverImage = CType(resources.GetObject("_pbp_X12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X12.Name = "_pbp_X12"
        Me._pbp_X12.Size = New System.Drawing.Size(70, 70)
        Me._pbp_X12.TabIndex = 1071
        Me._pbp_X12.TabStop = False
        '
        '_pbp_T11_Timer
        '
        Me._pbp_T11_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T11_Timer.BackgroundImage = CType(resources.GetObject("_pbp_T11_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T11_Timer.CODE = ""
        Me._pbp_T11_Timer.DisableImage = CType(resources.GetObject("_pbp_T11_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.Location = New System.Drawing.Point(731, 3)
        Me._pbp_T11_Timer.LONGCLICK = 2000
        Me._pbp_T11_Timer.MouseClickImage = CType(resources.GetObject("_pbp_T11_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_T11_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.Name = "_pbp_T11_Timer"
        Me._pbp_T11_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T11_Timer.TabIndex = 1064
        Me._pbp_T11_Timer.TabStop = False
        '
        '_pbp_T14
        '
        Me._pbp_T14.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T14.BackgroundImage = CType(resources.GetObject("_pbp_T14.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T14.CODE = ""
        Me._pbp_T14.DisableImage = CType(resources.GetObject("_pbp_T14.DisableImage"), System.Drawing.Image)
        Me._pbp_T14.Location = New System.Drawing.Point(950, 3)
        Me._pbp_T14.MouseClickImage = CType(resources.GetObject("_pbp_T14.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T14.MouseHoverImage = CType(resources.GetObject("_pbp_T14.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T14.Name = "_pbp_T14"
        Me._pbp_T14.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T14.TabIndex = 1062
        Me._pbp_T14.TabStop = False
        '
        '_pbp_T13
        '
        Me._pbp_T13.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T13.BackgroundImage = CType(resources.GetObject("_pbp_T13.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T13.CODE = ""
        Me._pbp_T13.DisableImage = CType(resources.GetObject("_pbp_T13.DisableImage"), System.Drawing.Image)
        Me._pbp_T13.Location = New System.Drawing.Point(877, 3)
        Me._pbp_T13.MouseClickImage = CType(resources.GetObject("_pbp_T13.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T13.MouseHoverImage = CType(resources.GetObject("_pbp_T13.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T13.Name = "_pbp_T13"
        Me._pbp_T13.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T13.TabIndex = 1061
        Me._pbp_T13.TabStop = False
        '
        '_pbp_T12
        '
        Me._pbp_T12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T12.BackgroundImage = CType(resources.GetObject("_pbp_T12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T12.CODE = ""
        Me._pbp_T12.DisableImage = CType(resources.GetObject("_pbp_T12.DisableImage"), System.Drawing.Image)
        Me._pbp_T12.Location = New System.Drawing.Point(804, 3)
        Me._pbp_T12.MouseClickImage = CType(resources.GetObject("_pbp_T12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T12.MouseHoverImage = CType(resources.GetObject("_pbp_T12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T12.Name = "_pbp_T12"
        Me._pbp_T12.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T12.TabIndex = 1060
        Me._pbp_T12.TabStop = False
        '
        '_pbp_T10
        '
        Me._pbp_T10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T10.BackgroundImage = CType(resources.GetObject("_pbp_T10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T10.CODE = ""
        Me._pbp_T10.DisableImage = CType(resources.GetObject("_pbp_T10.DisableImage"), System.Drawing.Image)
        Me._pbp_T10.Location = New System.Drawing.Point(585, 3)
        Me._pbp_T10.MouseClickImage = CType(resources.GetObject("_pbp_T10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T10.MouseHoverImage = CType(resources.GetObject("_pbp_T10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T10.Name = "_pbp_T10"
        Me._pbp_T10.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T10.TabIndex = 1058
        Me._pbp_T10.TabStop = False
        '
        '_pbp_T09
        '
        Me._pbp_T09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T09.BackgroundImage = CType(resources.GetObject("_pbp_T09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T09.CODE = ""
        Me._pbp_T09.DisableImage = CType(resources.GetObject("_pbp_T09.DisableImage"), System.Drawing.Image)
        Me._pbp_T09.Location = New System.Drawing.Point(658, 3)
        Me._pbp_T09.MouseClickImage = CType(resources.GetObject("_pbp_T09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T09.MouseHoverImage = CType(resources.GetObject("_pbp_T09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T09.Name = "_pbp_T09"
        Me._pbp_T09.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T09.TabIndex = 1057
        Me._pbp_T09.TabStop = False
        '
        '_pbp_T08_Timer
        '
        Me._pbp_T08_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T08_Timer.BackgroundImage = CType(resources.GetObject("_pbp_T08_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T08_Timer.CODE = ""
        Me._pbp_T08_Timer.DisableImage = CType(resources.GetObject("_pbp_T08_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.Location = New System.Drawing.Point(512, 3)
        Me._pbp_T08_Timer.LONGCLICK = 1000
        Me._pbp_T08_Timer.MouseClickImage = CType(resources.GetObject("_pbp_T08_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_T08_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.Name = "_pbp_T08_Timer"
        Me._pbp_T08_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T08_Timer.TabIndex = 1056
        Me._pbp_T08_Timer.TabStop = False
        '
        '_pbp_T06
        '
        Me._pbp_T06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T06.BackgroundImage = CType(resources.GetObject("_pbp_T06.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T06.CODE = ""
        Me._pbp_T06.DisableImage = CType(resources.GetObject("_pbp_T06.DisableImage"), System.Drawing.Image)
        Me._pbp_T06.Location = New System.Drawing.Point(366, 3)
        Me._pbp_T06.MouseClickImage = CType(resources.GetObject("_pbp_T06.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T06.MouseHoverImage = CType(resources.GetObject("_pbp_T06.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T06.Name = "_pbp_T06"
        Me._pbp_T06.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T06.TabIndex = 1054
        Me._pbp_T06.TabStop = False
        '
        '_pbp_T05
        '
        Me._pbp_T05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T05.BackgroundImage = CType(resources.GetObject("_pbp_T05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T05.CODE = ""
        Me._pbp_T05.DisableImage = CType(resources.GetObject("_pbp_T05.DisableImage"), System.Drawing.Image)
        Me._pbp_T05.Location = New System.Drawing.Point(293, 3)
        Me._pbp_T05.LONGCLICK = 1000
        Me._pbp_T05.MouseClickImage = CType(resources.GetObject("_pbp_T05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T05.MouseHoverImage = CType(resources.GetObject("_pbp_T05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T05.Name = "_pbp_T05"
        Me._pbp_T05.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T05.TabIndex = 1053
        Me._pbp_T05.TabStop = False
        '
        '_pbp_T04
        '
        Me._pbp_T04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T04.BackgroundImage = CType(resources.GetObject("_pbp_T04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T04.CODE = ""
        Me._pbp_T04.DisableImage = CType(resources.GetObject("_pbp_T04.DisableImage"), System.Drawing.Image)
        Me._pbp_T04.Location = New System.Drawing.Point(220, 3)
        Me._pbp_T04.LONGCLICK = 1000
        Me._pbp_T04.MouseClickImage = CType(resources.GetObject("_pbp_T04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T04.MouseHoverImage = CType(resources.GetObject("_pbp_T04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T04.Name = "_pbp_T04"
        Me._pbp_T04.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T04.TabIndex = 1052
        Me._pbp_T04.TabStop = False
        '
        '_pbp_T03_Timer
        '
        Me._pbp_T03_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T03_Timer.BackgroundImage = CType(resources.GetObject("_pbp_T03_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T03_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T03_Timer.CODE = ""
        Me._pbp_T03_Timer.DisableImage = CType(resources.GetObject("_pbp_T03_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_T03_Timer.Location = New System.Drawing.Point(147, 3)
        Me._pbp_T03_Timer.LONGCLICK = 1000
        Me._pbp_T03_Timer.MouseClickImage = CType(resources.GetObject("_pbp_T03_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T03_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_T03_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T03_Timer.Name = "_pbp_T03_Timer"
        Me._pbp_T03_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T03_Timer.TabIndex = 1051
        Me._pbp_T03_Timer.TabStop = False
        '
        '_pbp_T02
        '
        Me._pbp_T02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T02.BackgroundImage = CType(resources.GetObject("_pbp_T02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T02.CODE = ""
        Me._pbp_T02.DisableImage = CType(resources.GetObject("_pbp_T02.DisableImage"), System.Drawing.Image)
        Me._pbp_T02.Location = New System.Drawing.Point(74, 3)
        Me._pbp_T02.MouseClickImage = CType(resources.GetObject("_pbp_T02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T02.MouseHoverImage = CType(resources.GetObject("_pbp_T02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T02.Name = "_pbp_T02"
        Me._pbp_T02.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T02.TabIndex = 1050
        Me._pbp_T02.TabStop = False
        '
        '_pbp_T01
        '
        Me._pbp_T01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T01.BackgroundImage = CType(resources.GetObject("_pbp_T01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T01.CODE = ""
        Me._pbp_T01.DisableImage = CType(resources.GetObject("_pbp_T01.DisableImage"), System.Drawing.Image)
        Me._pbp_T01.Location = New System.Drawing.Point(1, 3)
        Me._pbp_T01.MouseClickImage = CType(resources.GetObject("_pbp_T01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T01.MouseHoverImage = CType(resources.GetObject("_pbp_T01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T01.Name = "_pbp_T01"
        Me._pbp_T01.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T01.TabIndex = 1049
        Me._pbp_T01.TabStop = False
        '
        '_timerShareware
        '
        Me._timerShareware.Enabled = True
        Me._timerShareware.Interval = 30000
        '
        '_timerTesto
        '
        Me._timerTesto.Interval = 50
        '
        '_timerSafePay
        '
        Me._timerSafePay.Enabled = True
        Me._timerSafePay.Interval = 800
        '
        '_timerEdicola
        '
        Me._timerEdicola.Enabled = True
        Me._timerEdicola.Interval = 10000
        '
        '_timerInattivita
        '
        Me._timerInattivita.Interval = 1000
        '
        '_dgvPlanningSELRILIA
        '
        Me._dgvPlanningSELRILIA.AllowUserToAddRows = False
        Me._dgvPlanningSELRILIA.AllowUserToDeleteRows = False
        Me._dgvPlanningSELRILIA.AllowUserToResizeColumns = False
        Me._dgvPlanningSELRILIA.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningSELRILIA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvPlanningSELRILIA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPlanningSELRILIA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col00, Me.Col01, Me.Col02, Me.Col03, Me.Col04, Me.Col05, Me.Col06, Me.Col07, Me.Col08, Me.Col09, Me.Col10, Me.Col11, Me.Col12, Me.Col13, Me.Col14, Me.Col15, Me.Col16, Me.Col17, Me.Col18, Me.Col19, Me.Col20, Me.Col21, Me.Col22, Me.Col23, Me.Col24, Me.Col25, Me.Col26, Me.Col27, Me.Col28, Me.Col29, Me.Col30, Me.Col31})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPlanningSELRILIA.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvPlanningSELRILIA.Location = New System.Drawing.Point(593, 331)
        Me._dgvPlanningSELRILIA.Name = "_dgvPlanningSELRILIA"
        Me._dgvPlanningSELRILIA.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningSELRILIA.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvPlanningSELRILIA.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgvPlanningSELRILIA.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvPlanningSELRILIA.Size = New System.Drawing.Size(200, 66)
        Me._dgvPlanningSELRILIA.TabIndex = 1174
        Me._dgvPlanningSELRILIA.Visible = False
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
        Me.Col01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col01.Width = 26
        '
        'Col02
        '
        Me.Col02.HeaderText = "2"
        Me.Col02.Name = "Col02"
        Me.Col02.ReadOnly = True
        Me.Col02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col02.Width = 26
        '
        'Col03
        '
        Me.Col03.HeaderText = "3"
        Me.Col03.Name = "Col03"
        Me.Col03.ReadOnly = True
        Me.Col03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col03.Width = 26
        '
        'Col04
        '
        Me.Col04.HeaderText = "4"
        Me.Col04.Name = "Col04"
        Me.Col04.ReadOnly = True
        Me.Col04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col04.Width = 26
        '
        'Col05
        '
        Me.Col05.HeaderText = "5"
        Me.Col05.Name = "Col05"
        Me.Col05.ReadOnly = True
        Me.Col05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col05.Width = 26
        '
        'Col06
        '
        Me.Col06.HeaderText = "6"
        Me.Col06.Name = "Col06"
        Me.Col06.ReadOnly = True
        Me.Col06.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col06.Width = 26
        '
        'Col07
        '
        Me.Col07.HeaderText = "7"
        Me.Col07.Name = "Col07"
        Me.Col07.ReadOnly = True
        Me.Col07.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col07.Width = 26
        '
        'Col08
        '
        Me.Col08.HeaderText = "8"
        Me.Col08.Name = "Col08"
        Me.Col08.ReadOnly = True
        Me.Col08.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col08.Width = 26
        '
        'Col09
        '
        Me.Col09.HeaderText = "9"
        Me.Col09.Name = "Col09"
        Me.Col09.ReadOnly = True
        Me.Col09.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col09.Width = 26
        '
        'Col10
        '
        Me.Col10.HeaderText = "10"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col10.Width = 26
        '
        'Col11
        '
        Me.Col11.HeaderText = "11"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col11.Width = 26
        '
        'Col12
        '
        Me.Col12.HeaderText = "12"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col12.Width = 26
        '
        'Col13
        '
        Me.Col13.HeaderText = "13"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col13.Width = 26
        '
        'Col14
        '
        Me.Col14.HeaderText = "14"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col14.Width = 26
        '
        'Col15
        '
        Me.Col15.HeaderText = "15"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col15.Width = 26
        '
        'Col16
        '
        Me.Col16.HeaderText = "16"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col16.Width = 26
        '
        'Col17
        '
        Me.Col17.HeaderText = "17"
        Me.Col17.Name = "Col17"
        Me.Col17.ReadOnly = True
        Me.Col17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col17.Width = 26
        '
        'Col18
        '
        Me.Col18.HeaderText = "18"
        Me.Col18.Name = "Col18"
        Me.Col18.ReadOnly = True
        Me.Col18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col18.Width = 26
        '
        'Col19
        '
        Me.Col19.HeaderText = "19"
        Me.Col19.Name = "Col19"
        Me.Col19.ReadOnly = True
        Me.Col19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col19.Width = 26
        '
        'Col20
        '
        Me.Col20.HeaderText = "20"
        Me.Col20.Name = "Col20"
        Me.Col20.ReadOnly = True
        Me.Col20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col20.Width = 26
        '
        'Col21
        '
        Me.Col21.HeaderText = "21"
        Me.Col21.Name = "Col21"
        Me.Col21.ReadOnly = True
        Me.Col21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col21.Width = 26
        '
        'Col22
        '
        Me.Col22.HeaderText = "22"
        Me.Col22.Name = "Col22"
        Me.Col22.ReadOnly = True
        Me.Col22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col22.Width = 26
        '
        'Col23
        '
        Me.Col23.HeaderText = "23"
        Me.Col23.Name = "Col23"
        Me.Col23.ReadOnly = True
        Me.Col23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col23.Width = 26
        '
        'Col24
        '
        Me.Col24.HeaderText = "24"
        Me.Col24.Name = "Col24"
        Me.Col24.ReadOnly = True
        Me.Col24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col24.Width = 26
        '
        'Col25
        '
        Me.Col25.HeaderText = "25"
        Me.Col25.Name = "Col25"
        Me.Col25.ReadOnly = True
        Me.Col25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col25.Width = 26
        '
        'Col26
        '
        Me.Col26.HeaderText = "26"
        Me.Col26.Name = "Col26"
        Me.Col26.ReadOnly = True
        Me.Col26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col26.Width = 26
        '
        'Col27
        '
        Me.Col27.HeaderText = "27"
        Me.Col27.Name = "Col27"
        Me.Col27.ReadOnly = True
        Me.Col27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col27.Width = 26
        '
        'Col28
        '
        Me.Col28.HeaderText = "28"
        Me.Col28.Name = "Col28"
        Me.Col28.ReadOnly = True
        Me.Col28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col28.Width = 26
        '
        'Col29
        '
        Me.Col29.HeaderText = "29"
        Me.Col29.Name = "Col29"
        Me.Col29.ReadOnly = True
        Me.Col29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col29.Width = 26
        '
        'Col30
        '
        Me.Col30.HeaderText = "30"
        Me.Col30.Name = "Col30"
        Me.Col30.ReadOnly = True
        Me.Col30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col30.Width = 26
        '
        'Col31
        '
        Me.Col31.HeaderText = "31"
        Me.Col31.Name = "Col31"
        Me.Col31.ReadOnly = True
        Me.Col31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col31.Width = 26
        '
        '_dgvPlanningGeneralSELRILIA
        '
        Me._dgvPlanningGeneralSELRILIA.AllowUserToAddRows = False
        Me._dgvPlanningGeneralSELRILIA.AllowUserToDeleteRows = False
        Me._dgvPlanningGeneralSELRILIA.AllowUserToResizeColumns = False
        Me._dgvPlanningGeneralSELRILIA.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgvPlanningGeneralSELRILIA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningGeneralSELRILIA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvPlanningGeneralSELRILIA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvPlanningGeneralSELRILIA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewColonnaOrigine, Me.DataGridViewImageColumn1, Me.DataGridViewImageColumn2, Me.DataGridViewImageColumn3, Me.DataGridViewImageColumn4, Me.DataGridViewImageColumn5, Me.DataGridViewImageColumn6, Me.DataGridViewImageColumn7, Me.DataGridViewImageColumn8, Me.DataGridViewImageColumn9, Me.DataGridViewImageColumn10, Me.DataGridViewImageColumn11, Me.DataGridViewImageColumn12, Me.DataGridViewImageColumn13, Me.DataGridViewImageColumn14, Me.DataGridViewImageColumn15, Me.DataGridViewImageColumn16, Me.DataGridViewImageColumn17, Me.DataGridViewImageColumn18, Me.DataGridViewImageColumn19, Me.DataGridViewImageColumn20, Me.DataGridViewImageColumn21, Me.DataGridViewImageColumn22, Me.DataGridViewImageColumn23, Me.DataGridViewImageColumn24, Me.DataGridViewImageColumn25, Me.DataGridViewImageColumn26, Me.DataGridViewImageColumn27, Me.DataGridViewImageColumn28, Me.DataGridViewImageColumn29, Me.DataGridViewImageColumn30, Me.DataGridViewImageColumn31})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvPlanningGeneralSELRILIA.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgvPlanningGeneralSELRILIA.Location = New System.Drawing.Point(593, 262)
        Me._dgvPlanningGeneralSELRILIA.Name = "_dgvPlanningGeneralSELRILIA"
        Me._dgvPlanningGeneralSELRILIA.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvPlanningGeneralSELRILIA.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgvPlanningGeneralSELRILIA.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgvPlanningGeneralSELRILIA.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me._dgvPlanningGeneralSELRILIA.Size = New System.Drawing.Size(200, 66)
        Me._dgvPlanningGeneralSELRILIA.TabIndex = 1181
        Me._dgvPlanningGeneralSELRILIA.Visible = False
        '
        'DataGridViewColonnaOrigine
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.DataGridViewColonnaOrigine.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewColonnaOrigine.HeaderText = ""
        Me.DataGridViewColonnaOrigine.Name = "DataGridViewColonnaOrigine"
        Me.DataGridViewColonnaOrigine.ReadOnly = True
        Me.DataGridViewColonnaOrigine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewColonnaOrigine.Width = 120
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewImageColumn1.HeaderText = "1"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn1.Width = 26
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewImageColumn2.HeaderText = "2"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn2.Width = 26
        '
        'DataGridViewImageColumn3
        '
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn3.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewImageColumn3.HeaderText = "3"
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn3.Width = 26
        '
        'DataGridViewImageColumn4
        '
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn4.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewImageColumn4.HeaderText = "4"
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn4.Width = 26
        '
        'DataGridViewImageColumn5
        '
        Me.DataGridViewImageColumn5.HeaderText = "5"
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        Me.DataGridViewImageColumn5.ReadOnly = True
        Me.DataGridViewImageColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn5.Width = 26
        '
        'DataGridViewImageColumn6
        '
        Me.DataGridViewImageColumn6.HeaderText = "6"
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.ReadOnly = True
        Me.DataGridViewImageColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn6.Width = 26
        '
        'DataGridViewImageColumn7
        '
        Me.DataGridViewImageColumn7.HeaderText = "7"
        Me.DataGridViewImageColumn7.Name = "DataGridViewImageColumn7"
        Me.DataGridViewImageColumn7.ReadOnly = True
        Me.DataGridViewImageColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn7.Width = 26
        '
        'DataGridViewImageColumn8
        '
        Me.DataGridViewImageColumn8.HeaderText = "8"
        Me.DataGridViewImageColumn8.Name = "DataGridViewImageColumn8"
        Me.DataGridViewImageColumn8.ReadOnly = True
        Me.DataGridViewImageColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn8.Width = 26
        '
        'DataGridViewImageColumn9
        '
        Me.DataGridViewImageColumn9.HeaderText = "9"
        Me.DataGridViewImageColumn9.Name = "DataGridViewImageColumn9"
        Me.DataGridViewImageColumn9.ReadOnly = True
        Me.DataGridViewImageColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn9.Width = 26
        '
        'DataGridViewImageColumn10
        '
        Me.DataGridViewImageColumn10.HeaderText = "10"
        Me.DataGridViewImageColumn10.Name = "DataGridViewImageColumn10"
        Me.DataGridViewImageColumn10.ReadOnly = True
        Me.DataGridViewImageColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn10.Width = 26
        '
        'DataGridViewImageColumn11
        '
        Me.DataGridViewImageColumn11.HeaderText = "11"
        Me.DataGridViewImageColumn11.Name = "DataGridViewImageColumn11"
        Me.DataGridViewImageColumn11.ReadOnly = True
        Me.DataGridViewImageColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn11.Width = 26
        '
        'DataGridViewImageColumn12
        '
        Me.DataGridViewImageColumn12.HeaderText = "12"
        Me.DataGridViewImageColumn12.Name = "DataGridViewImageColumn12"
        Me.DataGridViewImageColumn12.ReadOnly = True
        Me.DataGridViewImageColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn12.Width = 26
        '
        'DataGridViewImageColumn13
        '
        Me.DataGridViewImageColumn13.HeaderText = "13"
        Me.DataGridViewImageColumn13.Name = "DataGridViewImageColumn13"
        Me.DataGridViewImageColumn13.ReadOnly = True
        Me.DataGridViewImageColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn13.Width = 26
        '
        'DataGridViewImageColumn14
        '
        Me.DataGridViewImageColumn14.HeaderText = "14"
        Me.DataGridViewImageColumn14.Name = "DataGridViewImageColumn14"
        Me.DataGridViewImageColumn14.ReadOnly = True
        Me.DataGridViewImageColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn14.Width = 26
        '
        'DataGridViewImageColumn15
        '
        Me.DataGridViewImageColumn15.HeaderText = "15"
        Me.DataGridViewImageColumn15.Name = "DataGridViewImageColumn15"
        Me.DataGridViewImageColumn15.ReadOnly = True
        Me.DataGridViewImageColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn15.Width = 26
        '
        'DataGridViewImageColumn16
        '
        Me.DataGridViewImageColumn16.HeaderText = "16"
        Me.DataGridViewImageColumn16.Name = "DataGridViewImageColumn16"
        Me.DataGridViewImageColumn16.ReadOnly = True
        Me.DataGridViewImageColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn16.Width = 26
        '
        'DataGridViewImageColumn17
        '
        Me.DataGridViewImageColumn17.HeaderText = "17"
        Me.DataGridViewImageColumn17.Name = "DataGridViewImageColumn17"
        Me.DataGridViewImageColumn17.ReadOnly = True
        Me.DataGridViewImageColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn17.Width = 26
        '
        'DataGridViewImageColumn18
        '
        Me.DataGridViewImageColumn18.HeaderText = "18"
        Me.DataGridViewImageColumn18.Name = "DataGridViewImageColumn18"
        Me.DataGridViewImageColumn18.ReadOnly = True
        Me.DataGridViewImageColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn18.Width = 26
        '
        'DataGridViewImageColumn19
        '
        Me.DataGridViewImageColumn19.HeaderText = "19"
        Me.DataGridViewImageColumn19.Name = "DataGridViewImageColumn19"
        Me.DataGridViewImageColumn19.ReadOnly = True
        Me.DataGridViewImageColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn19.Width = 26
        '
        'DataGridViewImageColumn20
        '
        Me.DataGridViewImageColumn20.HeaderText = "20"
        Me.DataGridViewImageColumn20.Name = "DataGridViewImageColumn20"
        Me.DataGridViewImageColumn20.ReadOnly = True
        Me.DataGridViewImageColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn20.Width = 26
        '
        'DataGridViewImageColumn21
        '
        Me.DataGridViewImageColumn21.HeaderText = "21"
        Me.DataGridViewImageColumn21.Name = "DataGridViewImageColumn21"
        Me.DataGridViewImageColumn21.ReadOnly = True
        Me.DataGridViewImageColumn21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn21.Width = 26
        '
        'DataGridViewImageColumn22
        '
        Me.DataGridViewImageColumn22.HeaderText = "22"
        Me.DataGridViewImageColumn22.Name = "DataGridViewImageColumn22"
        Me.DataGridViewImageColumn22.ReadOnly = True
        Me.DataGridViewImageColumn22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn22.Width = 26
        '
        'DataGridViewImageColumn23
        '
        Me.DataGridViewImageColumn23.HeaderText = "23"
        Me.DataGridViewImageColumn23.Name = "DataGridViewImageColumn23"
        Me.DataGridViewImageColumn23.ReadOnly = True
        Me.DataGridViewImageColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn23.Width = 26
        '
        'DataGridViewImageColumn24
        '
        Me.DataGridViewImageColumn24.HeaderText = "24"
        Me.DataGridViewImageColumn24.Name = "DataGridViewImageColumn24"
        Me.DataGridViewImageColumn24.ReadOnly = True
        Me.DataGridViewImageColumn24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn24.Width = 26
        '
        'DataGridViewImageColumn25
        '
        Me.DataGridViewImageColumn25.HeaderText = "25"
        Me.DataGridViewImageColumn25.Name = "DataGridViewImageColumn25"
        Me.DataGridViewImageColumn25.ReadOnly = True
        Me.DataGridViewImageColumn25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn25.Width = 26
        '
        'DataGridViewImageColumn26
        '
        Me.DataGridViewImageColumn26.HeaderText = "26"
        Me.DataGridViewImageColumn26.Name = "DataGridViewImageColumn26"
        Me.DataGridViewImageColumn26.ReadOnly = True
        Me.DataGridViewImageColumn26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn26.Width = 26
        '
        'DataGridViewImageColumn27
        '
        Me.DataGridViewImageColumn27.HeaderText = "27"
        Me.DataGridViewImageColumn27.Name = "DataGridViewImageColumn27"
        Me.DataGridViewImageColumn27.ReadOnly = True
        Me.DataGridViewImageColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn27.Width = 26
        '
        'DataGridViewImageColumn28
        '
        Me.DataGridViewImageColumn28.HeaderText = "28"
        Me.DataGridViewImageColumn28.Name = "DataGridViewImageColumn28"
        Me.DataGridViewImageColumn28.ReadOnly = True
        Me.DataGridViewImageColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn28.Width = 26
        '
        'DataGridViewImageColumn29
        '
        Me.DataGridViewImageColumn29.HeaderText = "29"
        Me.DataGridViewImageColumn29.Name = "DataGridViewImageColumn29"
        Me.DataGridViewImageColumn29.ReadOnly = True
        Me.DataGridViewImageColumn29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn29.Width = 26
        '
        'DataGridViewImageColumn30
        '
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn30.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewImageColumn30.HeaderText = "30"
        Me.DataGridViewImageColumn30.Name = "DataGridViewImageColumn30"
        Me.DataGridViewImageColumn30.ReadOnly = True
        Me.DataGridViewImageColumn30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn30.Width = 26
        '
        'DataGridViewImageColumn31
        '
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewImageColumn31.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewImageColumn31.HeaderText = "31"
        Me.DataGridViewImageColumn31.Name = "DataGridViewImageColumn31"
        Me.DataGridViewImageColumn31.ReadOnly = True
        Me.DataGridViewImageColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn31.Width = 26
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 26
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "2"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 26
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 26
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "4"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 26
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "5"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 26
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "6"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 26
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "7"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 26
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "8"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 26
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "9"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 26
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "10"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 26
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "11"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 26
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "12"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 26
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "13"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 26
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "14"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 26
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "15"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 26
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "16"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 26
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "17"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 26
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "18"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 26
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "19"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 26
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "20"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 26
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "21"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 26
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "22"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Width = 26
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "23"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn24.Width = 26
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "24"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Width = 26
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "25"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn26.Width = 26
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "26"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn27.Width = 26
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "27"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn28.Width = 26
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "28"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 26
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "29"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 26
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "30"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 26
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "31"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 26
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn33.HeaderText = ""
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn33.Width = 120
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn34.HeaderText = "1"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn34.Width = 26
        '
        'DataGridViewTextBoxColumn35
        '
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn35.HeaderText = "2"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn35.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn35.Width = 26
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn36.HeaderText = "3"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn36.Width = 26
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn37.HeaderText = "4"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn37.Width = 26
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "5"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn38.Width = 26
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "6"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn39.Width = 26
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "7"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn40.Width = 26
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "8"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn41.Width = 26
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "9"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn42.Width = 26
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "10"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn43.Width = 26
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "11"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn44.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn44.Width = 26
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "12"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn45.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn45.Width = 26
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.HeaderText = "13"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        Me.DataGridViewTextBoxColumn46.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn46.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn46.Width = 26
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "14"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = True
        Me.DataGridViewTextBoxColumn47.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn47.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn47.Width = 26
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.HeaderText = "15"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = True
        Me.DataGridViewTextBoxColumn48.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn48.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn48.Width = 26
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "16"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        Me.DataGridViewTextBoxColumn49.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn49.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn49.Width = 26
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "17"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn50.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn50.Width = 26
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.HeaderText = "18"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        Me.DataGridViewTextBoxColumn51.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn51.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn51.Width = 26
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "19"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        Me.DataGridViewTextBoxColumn52.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn52.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn52.Width = 26
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "20"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.ReadOnly = True
        Me.DataGridViewTextBoxColumn53.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn53.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn53.Width = 26
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.HeaderText = "21"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.ReadOnly = True
        Me.DataGridViewTextBoxColumn54.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn54.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn54.Width = 26
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.HeaderText = "22"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.ReadOnly = True
        Me.DataGridViewTextBoxColumn55.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn55.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn55.Width = 26
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.HeaderText = "23"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.ReadOnly = True
        Me.DataGridViewTextBoxColumn56.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn56.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn56.Width = 26
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.HeaderText = "24"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.ReadOnly = True
        Me.DataGridViewTextBoxColumn57.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn57.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn57.Width = 26
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.HeaderText = "25"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.ReadOnly = True
        Me.DataGridViewTextBoxColumn58.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn58.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn58.Width = 26
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.HeaderText = "26"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.ReadOnly = True
        Me.DataGridViewTextBoxColumn59.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn59.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn59.Width = 26
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "27"
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.ReadOnly = True
        Me.DataGridViewTextBoxColumn60.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn60.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn60.Width = 26
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "28"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.ReadOnly = True
        Me.DataGridViewTextBoxColumn61.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn61.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn61.Width = 26
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.HeaderText = "29"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.ReadOnly = True
        Me.DataGridViewTextBoxColumn62.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn62.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn62.Width = 26
        '
        'DataGridViewTextBoxColumn63
        '
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn63.HeaderText = "30"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.ReadOnly = True
        Me.DataGridViewTextBoxColumn63.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn63.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn63.Width = 26
        '
        'DataGridViewTextBoxColumn64
        '
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn64.HeaderText = "31"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.ReadOnly = True
        Me.DataGridViewTextBoxColumn64.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn64.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn64.Width = 26
        '
        'A025_ContoSuddiviso1
        '
        Me.A025_ContoSuddiviso1.BackColor = System.Drawing.Color.Silver
        Me.A025_ContoSuddiviso1.IDCONTO = CType(1, Long)
        Me.A025_ContoSuddiviso1.Location = New System.Drawing.Point(799, 262)
        Me.A025_ContoSuddiviso1.Name = "A025_ContoSuddiviso1"
        Me.A025_ContoSuddiviso1.Size = New System.Drawing.Size(200, 135)
        Me.A025_ContoSuddiviso1.TabIndex = 1185
        Me.A025_ContoSuddiviso1.Visible = False
        '
        'A019_TouchTabacchi1
        '
        Me.A019_TouchTabacchi1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A019_TouchTabacchi1.Location = New System.Drawing.Point(799, 124)
        Me.A019_TouchTabacchi1.MODALITAFUNZIONAMENTO = False
        Me.A019_TouchTabacchi1.Name = "A019_TouchTabacchi1"
        Me.A019_TouchTabacchi1.Size = New System.Drawing.Size(200, 120)
        Me.A019_TouchTabacchi1.TabIndex = 1183
        Me.A019_TouchTabacchi1.Visible = False
        '
        '_panSELRILIAConsole
        '
        Me._panSELRILIAConsole.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panSELRILIAConsole.HIDE_HAND = False
        Me._panSELRILIAConsole.Location = New System.Drawing.Point(0, 574)
        Me._panSELRILIAConsole.SELRILIA_BufferDataRicevuta = New Date(2016, 2, 3, 0, 0, 0, 0)
        Me._panSELRILIAConsole.SELRILIA_BufferDataRicevuta_AL = New Date(2016, 2, 3, 15, 12, 31, 16)
        Me._panSELRILIAConsole.SELRILIA_BufferDataRicevuta_DAL = New Date(2016, 2, 3, 15, 12, 31, 16)
        Me._panSELRILIAConsole.Name = "_panSELRILIAConsole"
        Me._panSELRILIAConsole.Size = New System.Drawing.Size(1024, 80)
        Me._panSELRILIAConsole.TabIndex = 49
        Me._panSELRILIAConsole.Visible = False
        '
        '_panEXCELSIORConsole
        '
        Me._panEXCELSIORConsole.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panEXCELSIORConsole.EXCELSIOR_BufferDataRicevuta = New Date(2015, 9, 29, 12, 31, 5, 639)
        Me._panEXCELSIORConsole.Location = New System.Drawing.Point(593, 403)
        Me._panEXCELSIORConsole.Name = "_panEXCELSIORConsole"
        Me._panEXCELSIORConsole.Size = New System.Drawing.Size(200, 120)
        Me._panEXCELSIORConsole.TabIndex = 53
        Me._panEXCELSIORConsole.Visible = False
        '
        'A018_SplitScontrino1
        '
        Me.A018_SplitScontrino1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A018_SplitScontrino1.IDCONTO = CType(1, Long)
        Me.A018_SplitScontrino1.IDCONTO_DEST = CType(-1, Long)
        Me.A018_SplitScontrino1.Location = New System.Drawing.Point(387, 403)
        Me.A018_SplitScontrino1.Name = "A018_SplitScontrino1"
        Me.A018_SplitScontrino1.Size = New System.Drawing.Size(200, 120)
        Me.A018_SplitScontrino1.TabIndex = 43
        Me.A018_SplitScontrino1.Visible = False
        '
        'A180_MapTouch1
        '
        Me.A180_MapTouch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A180_MapTouch1.DATA_ATTUALE = New Date(2020, 1, 21, 13, 9, 49, 129)
        Me.A180_MapTouch1.Location = New System.Drawing.Point(181, 403)
        Me.A180_MapTouch1.Name = "A180_MapTouch1"
        Me.A180_MapTouch1.Size = New System.Drawing.Size(200, 120)
        Me.A180_MapTouch1.TabIndex = 41
        '
        'A017_VenditaLibera1
        '
        Me.A017_VenditaLibera1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A017_VenditaLibera1.Location = New System.Drawing.Point(387, 262)
        Me.A017_VenditaLibera1.Name = "A017_VenditaLibera1"
        Me.A017_VenditaLibera1.Size = New System.Drawing.Size(200, 120)
        Me.A017_VenditaLibera1.TabIndex = 35
        Me.A017_VenditaLibera1.Visible = False
        '
        'A016_EdicolaBoundleTouch1
        '
        Me.A016_EdicolaBoundleTouch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A016_EdicolaBoundleTouch1.Location = New System.Drawing.Point(181, 262)
        Me.A016_EdicolaBoundleTouch1.Name = "A016_EdicolaBoundleTouch1"
        Me.A016_EdicolaBoundleTouch1.Size = New System.Drawing.Size(200, 120)
        Me.A016_EdicolaBoundleTouch1.TabIndex = 33
        Me.A016_EdicolaBoundleTouch1.Visible = False
        '
        'A013_Touch1
        '
        Me.A013_Touch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A013_Touch1.Location = New System.Drawing.Point(181, 124)
        Me.A013_Touch1.MODALITAFUNZIONAMENTO = False
        Me.A013_Touch1.Name = "A013_Touch1"
        Me.A013_Touch1.Size = New System.Drawing.Size(200, 120)
        Me.A013_Touch1.TabIndex = 31
        Me.A013_Touch1.Visible = False
        '
        'A012_Scontrino1
        '
        Me.A012_Scontrino1._frmGLORYCASHEVO = Nothing
        Me.A012_Scontrino1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A012_Scontrino1.barcodeFidelity = ""
        Me.A012_Scontrino1.bloccaModificaConto = False
        Me.A012_Scontrino1.CNRimmediato = False
        Me.A012_Scontrino1.CodiceArticolo = Nothing
        Me.A012_Scontrino1.codiceClienteFidelity = ""
        Me.A012_Scontrino1.codiceFidelityPassata = ""
        Me.A012_Scontrino1.deltaFidelity = New Decimal(New Integer() {0, 0, 0, 0})
        Me.A012_Scontrino1.denominazioneClienteFidelity = ""
        Me.A012_Scontrino1.emissioneDocumento = True
        Me.A012_Scontrino1.FAI = False
        Me.A012_Scontrino1.ForeColor = System.Drawing.Color.White
        Me.A012_Scontrino1.idContoAttuale = CType(1, Long)
        Me.A012_Scontrino1.Location = New System.Drawing.Point(387, 124)
        Me.A012_Scontrino1.Name = "A012_Scontrino1"
        Me.A012_Scontrino1.nextArticleFreeSell = False
        Me.A012_Scontrino1.nextArticleFreeSellSPECIAL = False
        Me.A012_Scontrino1.okCardForSell = False
        Me.A012_Scontrino1.Size = New System.Drawing.Size(200, 120)
        Me.A012_Scontrino1.stampaFidelity = True
        Me.A012_Scontrino1.stringaDisplayFidelity = ""
        Me.A012_Scontrino1.TabIndex = 29
        Me.A012_Scontrino1.tipologiaFidelity = 1
        Me.A012_Scontrino1.TOTCONTO = New Decimal(New Integer() {0, 0, 0, 0})
        Me.A012_Scontrino1.trigger_INIBISCIPROXCOMANDA = False
        Me.A012_Scontrino1.trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = True
        Me.A012_Scontrino1.unitaFidelity = 1
        Me.A012_Scontrino1.venditaDaVenditaReparti = False
        Me.A012_Scontrino1.Visible = False
        '
        'PCB_EGE
        '
        Me.PCB_EGE.BackColor = System.Drawing.Color.NavajoWhite
        Me.PCB_EGE.Location = New System.Drawing.Point(593, 124)
        Me.PCB_EGE.Name = "PCB_EGE"
        Me.PCB_EGE.RENDERING_STATE = False
        Me.PCB_EGE.ROTATION = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PCB_EGE.SCROLL_X = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PCB_EGE.SCROLL_Y = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PCB_EGE.Size = New System.Drawing.Size(200, 120)
        Me.PCB_EGE.TabIndex = 45
        Me.PCB_EGE.TabStop = False
        Me.PCB_EGE.TEXTURE_FISSO_BITMAP = Nothing
        Me.PCB_EGE.TEXTURE_FONDALE = ""
        Me.PCB_EGE.TEXTURE_SELEZIONE_offOn = False
        Me.PCB_EGE.TEXTURE_SELEZIONE_RECT = New System.Drawing.Rectangle(0, 0, 1, 1)
        Me.PCB_EGE.Visible = False
        Me.PCB_EGE.ZOOM = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_timerWEBUPDATE
        '
        Me._timerWEBUPDATE.Interval = 60000
        '
        'A010_Principale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.A025_ContoSuddiviso1)
        Me.Controls.Add(Me.A019_TouchTabacchi1)
        Me.Controls.Add(Me._dgvPlanningGeneralSELRILIA)
        Me.Controls.Add(Me._dgvPlanningSELRILIA)
        Me.Controls.Add(Me._panSELRILIAConsole)
        Me.Controls.Add(Me._panEXCELSIORConsole)
        Me.Controls.Add(Me.A018_SplitScontrino1)
        Me.Controls.Add(Me.A180_MapTouch1)
        Me.Controls.Add(Me.A017_VenditaLibera1)
        Me.Controls.Add(Me.A016_EdicolaBoundleTouch1)
        Me.Controls.Add(Me.A013_Touch1)
        Me.Controls.Add(Me.A012_Scontrino1)
        Me.Controls.Add(Me._panComandiVendita)
        Me.Controls.Add(Me._panSinistro)
        Me.Controls.Add(Me._panBarraTitolo)
        Me.Controls.Add(Me._panInferiore)
        Me.Controls.Add(Me.PCB_EGE)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BELNEZA Retail"
        Me.TransparencyKey = System.Drawing.Color.Blue
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me._panInferiore.ResumeLayout(False)
        CType(Me._pbp_X11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X07_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_LOGIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panBarraTitolo.ResumeLayout(False)
        CType(Me._pcbWEBUPDATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_CloseForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_MinimizeForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panSinistro.ResumeLayout(False)
        CType(Me._pbp_S14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panComandiVendita.ResumeLayout(False)
        CType(Me._pbp_X12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T08_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T03_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvPlanningSELRILIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvPlanningGeneralSELRILIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCB_EGE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
