Partial Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A019_TouchTabacchi))
        Me._txtTotale = New System.Windows.Forms.TextBox()
        Me._lblEditMode = New System.Windows.Forms.Label()
        Me._picSfondo6 = New System.Windows.Forms.PictureBox()
        Me._picSfondo5 = New System.Windows.Forms.PictureBox()
        Me._picSfondo4 = New System.Windows.Forms.PictureBox()
        Me._picNoSfondo = New System.Windows.Forms.PictureBox()
        Me._picSfondo3 = New System.Windows.Forms.PictureBox()
        Me._picSfondo1 = New System.Windows.Forms.PictureBox()
        Me._picSfondo2 = New System.Windows.Forms.PictureBox()
        Me._lblQTA = New System.Windows.Forms.Label()
        Me._tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me._lsbDEBUG = New System.Windows.Forms.ListBox()
        Me._CTRLTouch2 = New Retail.PanelTouch2()
        Me._pcbBackground = New System.Windows.Forms.PictureBox()
        Me._pcbDisable = New System.Windows.Forms.PictureBox()
        Me._pcbClickRed = New System.Windows.Forms.PictureBox()
        Me._pcbClick = New System.Windows.Forms.PictureBox()
        Me._pcbMouseHover = New System.Windows.Forms.PictureBox()
        Me._btnPULS_AUX = New Retail.PictureBoxPlusTimer()
        Me._btnPULS_C = New Retail.PictureBoxPlus()
        Me._ppb_TornaInVendita = New Retail.PictureBoxPlus()
        Me._btnPULS_0 = New Retail.PictureBoxPlus()
        Me._GRUPPO03 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._btnPULS_5 = New Retail.PictureBoxPlus()
        Me._btnPULS_9 = New Retail.PictureBoxPlus()
        Me._btnPULS_4 = New Retail.PictureBoxPlus()
        Me._GRUPPO06 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO05 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO04 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._btnPULS_8 = New Retail.PictureBoxPlus()
        Me._GRUPPO07 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._btnPULS_3 = New Retail.PictureBoxPlus()
        Me._btnPULS_7 = New Retail.PictureBoxPlus()
        Me._btnPULS_2 = New Retail.PictureBoxPlus()
        Me._btnPULS_6 = New Retail.PictureBoxPlus()
        Me._btnPULS_1 = New Retail.PictureBoxPlus()
        Me._GRUPPO08 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO02 = New Retail.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO01 = New Retail.PictureBoxPlusCheckedTextTimer()
        CType(Me._picSfondo6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picNoSfondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._CTRLTouch2.SuspendLayout()
        CType(Me._pcbBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbDisable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbClickRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbClick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbMouseHover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_AUX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ppb_TornaInVendita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtTotale
        '
        Me._txtTotale.BackColor = System.Drawing.Color.Blue
        Me._txtTotale.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotale.ForeColor = System.Drawing.Color.White
        Me._txtTotale.Location = New System.Drawing.Point(582, 3)
        Me._txtTotale.Multiline = True
        Me._txtTotale.Name = "_txtTotale"
        Me._txtTotale.ReadOnly = True
        Me._txtTotale.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._txtTotale.Size = New System.Drawing.Size(362, 84)
        Me._txtTotale.TabIndex = 81
        Me._txtTotale.Text = "0,0"
        '
        '_lblEditMode
        '
        Me._lblEditMode.BackColor = System.Drawing.Color.Red
        Me._lblEditMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEditMode.ForeColor = System.Drawing.Color.White
        Me._lblEditMode.Location = New System.Drawing.Point(594, 12)
        Me._lblEditMode.Name = "_lblEditMode"
        Me._lblEditMode.Size = New System.Drawing.Size(86, 24)
        Me._lblEditMode.TabIndex = 77
        Me._lblEditMode.Text = "EDIT"
        Me._lblEditMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblEditMode.Visible = False
        '
        '_picSfondo6
        '
        Me._picSfondo6.BackgroundImage = CType(resources.GetObject("_picSfondo6.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo6.Location = New System.Drawing.Point(815, 5)
        Me._picSfondo6.Name = "_picSfondo6"
        Me._picSfondo6.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo6.TabIndex = 77
        Me._picSfondo6.TabStop = False
        Me._picSfondo6.Visible = False
        '
        '_picSfondo5
        '
        Me._picSfondo5.BackgroundImage = CType(resources.GetObject("_picSfondo5.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo5.Location = New System.Drawing.Point(792, 5)
        Me._picSfondo5.Name = "_picSfondo5"
        Me._picSfondo5.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo5.TabIndex = 1116
        Me._picSfondo5.TabStop = False
        Me._picSfondo5.Visible = False
        '
        '_picSfondo4
        '
        Me._picSfondo4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo4.Location = New System.Drawing.Point(769, 5)
        Me._picSfondo4.Name = "_picSfondo4"
        Me._picSfondo4.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo4.TabIndex = 1115
        Me._picSfondo4.TabStop = False
        Me._picSfondo4.Visible = False
        '
        '_picNoSfondo
        '
        Me._picNoSfondo.BackColor = System.Drawing.SystemColors.ControlDark
        Me._picNoSfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picNoSfondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picNoSfondo.Location = New System.Drawing.Point(677, 5)
        Me._picNoSfondo.Name = "_picNoSfondo"
        Me._picNoSfondo.Size = New System.Drawing.Size(17, 21)
        Me._picNoSfondo.TabIndex = 46
        Me._picNoSfondo.TabStop = False
        Me._picNoSfondo.Visible = False
        '
        '_picSfondo3
        '
        Me._picSfondo3.BackgroundImage = CType(resources.GetObject("_picSfondo3.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo3.Location = New System.Drawing.Point(746, 5)
        Me._picSfondo3.Name = "_picSfondo3"
        Me._picSfondo3.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo3.TabIndex = 45
        Me._picSfondo3.TabStop = False
        Me._picSfondo3.Visible = False
        '
        '_picSfondo1
        '
        Me._picSfondo1.BackgroundImage = CType(resources.GetObject("_picSfondo1.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo1.Location = New System.Drawing.Point(700, 5)
        Me._picSfondo1.Name = "_picSfondo1"
        Me._picSfondo1.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo1.TabIndex = 43
        Me._picSfondo1.TabStop = False
        Me._picSfondo1.Visible = False
        '
        '_picSfondo2
        '
        Me._picSfondo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo2.Location = New System.Drawing.Point(723, 5)
        Me._picSfondo2.Name = "_picSfondo2"
        Me._picSfondo2.Size = New System.Drawing.Size(17, 21)
        Me._picSfondo2.TabIndex = 44
        Me._picSfondo2.TabStop = False
        Me._picSfondo2.Visible = False
        '
        '_lblQTA
        '
        Me._lblQTA.BackColor = System.Drawing.Color.Blue
        Me._lblQTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblQTA.ForeColor = System.Drawing.Color.White
        Me._lblQTA.Location = New System.Drawing.Point(594, 39)
        Me._lblQTA.Name = "_lblQTA"
        Me._lblQTA.Size = New System.Drawing.Size(100, 39)
        Me._lblQTA.TabIndex = 1117
        Me._lblQTA.Text = "x 1"
        Me._lblQTA.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_tmrRefresh
        '
        Me._tmrRefresh.Enabled = True
        Me._tmrRefresh.Interval = 250
        '
        '_lsbDEBUG
        '
        Me._lsbDEBUG.BackColor = System.Drawing.Color.Blue
        Me._lsbDEBUG.ForeColor = System.Drawing.Color.White
        Me._lsbDEBUG.FormattingEnabled = True
        Me._lsbDEBUG.Location = New System.Drawing.Point(323, 85)
        Me._lsbDEBUG.Name = "_lsbDEBUG"
        Me._lsbDEBUG.Size = New System.Drawing.Size(696, 277)
        Me._lsbDEBUG.TabIndex = 25
        Me._lsbDEBUG.Visible = False
        '
        '_CTRLTouch2
        '
        Me._CTRLTouch2.BackColor = System.Drawing.Color.White
        Me._CTRLTouch2.Controls.Add(Me._pcbBackground)
        Me._CTRLTouch2.Controls.Add(Me._pcbDisable)
        Me._CTRLTouch2.Controls.Add(Me._pcbClickRed)
        Me._CTRLTouch2.Controls.Add(Me._pcbClick)
        Me._CTRLTouch2.Controls.Add(Me._pcbMouseHover)
        Me._CTRLTouch2.Location = New System.Drawing.Point(2, 93)
        Me._CTRLTouch2.MODALITAFUNZIONAMENTO = False
        Me._CTRLTouch2.Name = "_CTRLTouch2"
        Me._CTRLTouch2.Size = New System.Drawing.Size(1020, 644)
        Me._CTRLTouch2.TabIndex = 77
        Me._CTRLTouch2.TOUCHDisableImage = Nothing
        Me._CTRLTouch2.TOUCHMouseClickImage = Nothing
        Me._CTRLTouch2.TOUCHMouseHoverImage = Nothing
        Me._CTRLTouch2.TOUCHNormalImage = Nothing
        '
        '_pcbBackground
        '
        Me._pcbBackground.BackgroundImage = CType(resources.GetObject("_pcbBackground.BackgroundImage"), System.Drawing.Image)
        Me._pcbBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBackground.Location = New System.Drawing.Point(63, 99)
        Me._pcbBackground.Name = "_pcbBackground"
        Me._pcbBackground.Size = New System.Drawing.Size(40, 40)
        Me._pcbBackground.TabIndex = 21
        Me._pcbBackground.TabStop = False
        Me._pcbBackground.Visible = False
        '
        '_pcbDisable
        '
        Me._pcbDisable.BackgroundImage = CType(resources.GetObject("_pcbDisable.BackgroundImage"), System.Drawing.Image)
        Me._pcbDisable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbDisable.Location = New System.Drawing.Point(201, 99)
        Me._pcbDisable.Name = "_pcbDisable"
        Me._pcbDisable.Size = New System.Drawing.Size(40, 40)
        Me._pcbDisable.TabIndex = 24
        Me._pcbDisable.TabStop = False
        Me._pcbDisable.Visible = False
        '
        '_pcbClickRed
        '
        Me._pcbClickRed.BackgroundImage = CType(resources.GetObject("_pcbClickRed.BackgroundImage"), System.Drawing.Image)
        Me._pcbClickRed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbClickRed.Location = New System.Drawing.Point(155, 53)
        Me._pcbClickRed.Name = "_pcbClickRed"
        Me._pcbClickRed.Size = New System.Drawing.Size(40, 40)
        Me._pcbClickRed.TabIndex = 20
        Me._pcbClickRed.TabStop = False
        Me._pcbClickRed.Visible = False
        '
        '_pcbClick
        '
        Me._pcbClick.BackgroundImage = CType(resources.GetObject("_pcbClick.BackgroundImage"), System.Drawing.Image)
        Me._pcbClick.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbClick.Location = New System.Drawing.Point(155, 99)
        Me._pcbClick.Name = "_pcbClick"
        Me._pcbClick.Size = New System.Drawing.Size(40, 40)
        Me._pcbClick.TabIndex = 23
        Me._pcbClick.TabStop = False
        Me._pcbClick.Visible = False
        '
        '_pcbMouseHover
        '
        Me._pcbMouseHover.BackgroundImage = CType(resources.GetObject("_pcbMouseHover.BackgroundImage"), System.Drawing.Image)
        Me._pcbMouseHover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbMouseHover.Location = New System.Drawing.Point(109, 99)
        Me._pcbMouseHover.Name = "_pcbMouseHover"
        Me._pcbMouseHover.Size = New System.Drawing.Size(40, 40)
        Me._pcbMouseHover.TabIndex = 22
        Me._pcbMouseHover.TabStop = False
        Me._pcbMouseHover.Visible = False
        '
        '_btnPULS_AUX
        '
        Me._btnPULS_AUX.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_AUX.BackgroundImage = CType(resources.GetObject("_btnPULS_AUX.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_AUX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_AUX.CODE = ""
        Me._btnPULS_AUX.DisableImage = CType(resources.GetObject("_btnPULS_AUX.DisableImage"), System.Drawing.Image)
        Me._btnPULS_AUX.Location = New System.Drawing.Point(538, 48)
        Me._btnPULS_AUX.MouseClickImage = CType(resources.GetObject("_btnPULS_AUX.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_AUX.MouseHoverImage = CType(resources.GetObject("_btnPULS_AUX.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_AUX.Name = "_btnPULS_AUX"
        Me._btnPULS_AUX.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_AUX.TabIndex = 1113
        Me._btnPULS_AUX.TabStop = False
        '
        '_btnPULS_C
        '
        Me._btnPULS_C.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_C.BackgroundImage = CType(resources.GetObject("_btnPULS_C.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_C.CODE = ""
        Me._btnPULS_C.DisableImage = CType(resources.GetObject("_btnPULS_C.DisableImage"), System.Drawing.Image)
        Me._btnPULS_C.Location = New System.Drawing.Point(538, 5)
        Me._btnPULS_C.MouseClickImage = CType(resources.GetObject("_btnPULS_C.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_C.MouseHoverImage = CType(resources.GetObject("_btnPULS_C.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_C.Name = "_btnPULS_C"
        Me._btnPULS_C.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_C.TabIndex = 1112
        Me._btnPULS_C.TabStop = False
        '
        '_ppb_TornaInVendita
        '
        Me._ppb_TornaInVendita.BackColor = System.Drawing.Color.Transparent
        Me._ppb_TornaInVendita.BackgroundImage = CType(resources.GetObject("_ppb_TornaInVendita.BackgroundImage"), System.Drawing.Image)
        Me._ppb_TornaInVendita.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ppb_TornaInVendita.CODE = ""
        Me._ppb_TornaInVendita.DisableImage = CType(resources.GetObject("_ppb_TornaInVendita.DisableImage"), System.Drawing.Image)
        Me._ppb_TornaInVendita.Location = New System.Drawing.Point(950, 3)
        Me._ppb_TornaInVendita.MouseClickImage = CType(resources.GetObject("_ppb_TornaInVendita.MouseClickImage"), System.Drawing.Image)
        Me._ppb_TornaInVendita.MouseHoverImage = CType(resources.GetObject("_ppb_TornaInVendita.MouseHoverImage"), System.Drawing.Image)
        Me._ppb_TornaInVendita.Name = "_ppb_TornaInVendita"
        Me._ppb_TornaInVendita.Size = New System.Drawing.Size(70, 84)
        Me._ppb_TornaInVendita.TabIndex = 1105
        Me._ppb_TornaInVendita.TabStop = False
        '
        '_btnPULS_0
        '
        Me._btnPULS_0.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_0.BackgroundImage = CType(resources.GetObject("_btnPULS_0.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_0.CODE = ""
        Me._btnPULS_0.DisableImage = CType(resources.GetObject("_btnPULS_0.DisableImage"), System.Drawing.Image)
        Me._btnPULS_0.Location = New System.Drawing.Point(495, 48)
        Me._btnPULS_0.MouseClickImage = CType(resources.GetObject("_btnPULS_0.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_0.MouseHoverImage = CType(resources.GetObject("_btnPULS_0.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_0.Name = "_btnPULS_0"
        Me._btnPULS_0.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_0.TabIndex = 1111
        Me._btnPULS_0.TabStop = False
        '
        '_GRUPPO03
        '
        Me._GRUPPO03.A0_BackImage = CType(resources.GetObject("_GRUPPO03.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO03.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO03.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO03.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO03.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO03.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO03.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO03.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO03.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A6_DisableImage = CType(resources.GetObject("_GRUPPO03.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO03.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO03.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A8_TESTO = ""
        Me._GRUPPO03.A9_TESTOCHECKED = ""
        Me._GRUPPO03.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO03.BackgroundImage = CType(resources.GetObject("_GRUPPO03.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO03.Checked = False
        Me._GRUPPO03.CODE = ""
        Me._GRUPPO03.Location = New System.Drawing.Point(163, 5)
        Me._GRUPPO03.LONGCLICK = CType(2000, Long)
        Me._GRUPPO03.Name = "_GRUPPO03"
        Me._GRUPPO03.SHIFTMODE = 0
        Me._GRUPPO03.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO03.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO03.T2_FONTAUTOSIZE = True
        Me._GRUPPO03.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.T5_BORDOTESTO = False
        Me._GRUPPO03.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO03.TabIndex = 55
        Me._GRUPPO03.TabStop = False
        '
        '_btnPULS_5
        '
        Me._btnPULS_5.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_5.BackgroundImage = CType(resources.GetObject("_btnPULS_5.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_5.CODE = ""
        Me._btnPULS_5.DisableImage = CType(resources.GetObject("_btnPULS_5.DisableImage"), System.Drawing.Image)
        Me._btnPULS_5.Location = New System.Drawing.Point(495, 5)
        Me._btnPULS_5.MouseClickImage = CType(resources.GetObject("_btnPULS_5.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_5.MouseHoverImage = CType(resources.GetObject("_btnPULS_5.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_5.Name = "_btnPULS_5"
        Me._btnPULS_5.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_5.TabIndex = 1110
        Me._btnPULS_5.TabStop = False
        '
        '_btnPULS_9
        '
        Me._btnPULS_9.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_9.BackgroundImage = CType(resources.GetObject("_btnPULS_9.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_9.CODE = ""
        Me._btnPULS_9.DisableImage = CType(resources.GetObject("_btnPULS_9.DisableImage"), System.Drawing.Image)
        Me._btnPULS_9.Location = New System.Drawing.Point(452, 48)
        Me._btnPULS_9.MouseClickImage = CType(resources.GetObject("_btnPULS_9.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_9.MouseHoverImage = CType(resources.GetObject("_btnPULS_9.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_9.Name = "_btnPULS_9"
        Me._btnPULS_9.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_9.TabIndex = 1109
        Me._btnPULS_9.TabStop = False
        '
        '_btnPULS_4
        '
        Me._btnPULS_4.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_4.BackgroundImage = CType(resources.GetObject("_btnPULS_4.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_4.CODE = ""
        Me._btnPULS_4.DisableImage = CType(resources.GetObject("_btnPULS_4.DisableImage"), System.Drawing.Image)
        Me._btnPULS_4.Location = New System.Drawing.Point(452, 5)
        Me._btnPULS_4.MouseClickImage = CType(resources.GetObject("_btnPULS_4.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_4.MouseHoverImage = CType(resources.GetObject("_btnPULS_4.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_4.Name = "_btnPULS_4"
        Me._btnPULS_4.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_4.TabIndex = 1108
        Me._btnPULS_4.TabStop = False
        '
        '_GRUPPO06
        '
        Me._GRUPPO06.A0_BackImage = CType(resources.GetObject("_GRUPPO06.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO06.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO06.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO06.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO06.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO06.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO06.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO06.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO06.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A6_DisableImage = CType(resources.GetObject("_GRUPPO06.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO06.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO06.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A8_TESTO = ""
        Me._GRUPPO06.A9_TESTOCHECKED = ""
        Me._GRUPPO06.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO06.BackgroundImage = CType(resources.GetObject("_GRUPPO06.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO06.Checked = False
        Me._GRUPPO06.CODE = ""
        Me._GRUPPO06.Location = New System.Drawing.Point(83, 48)
        Me._GRUPPO06.LONGCLICK = CType(2000, Long)
        Me._GRUPPO06.Name = "_GRUPPO06"
        Me._GRUPPO06.SHIFTMODE = 0
        Me._GRUPPO06.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO06.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO06.T2_FONTAUTOSIZE = True
        Me._GRUPPO06.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO06.T5_BORDOTESTO = False
        Me._GRUPPO06.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO06.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO06.TabIndex = 58
        Me._GRUPPO06.TabStop = False
        '
        '_GRUPPO05
        '
        Me._GRUPPO05.A0_BackImage = CType(resources.GetObject("_GRUPPO05.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO05.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO05.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO05.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO05.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO05.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO05.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO05.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO05.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A6_DisableImage = CType(resources.GetObject("_GRUPPO05.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO05.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO05.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A8_TESTO = ""
        Me._GRUPPO05.A9_TESTOCHECKED = ""
        Me._GRUPPO05.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO05.BackgroundImage = CType(resources.GetObject("_GRUPPO05.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO05.Checked = False
        Me._GRUPPO05.CODE = ""
        Me._GRUPPO05.Location = New System.Drawing.Point(3, 48)
        Me._GRUPPO05.LONGCLICK = CType(2000, Long)
        Me._GRUPPO05.Name = "_GRUPPO05"
        Me._GRUPPO05.SHIFTMODE = 0
        Me._GRUPPO05.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO05.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO05.T2_FONTAUTOSIZE = True
        Me._GRUPPO05.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO05.T5_BORDOTESTO = False
        Me._GRUPPO05.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO05.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO05.TabIndex = 57
        Me._GRUPPO05.TabStop = False
        '
        '_GRUPPO04
        '
        Me._GRUPPO04.A0_BackImage = CType(resources.GetObject("_GRUPPO04.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO04.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO04.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO04.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO04.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO04.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO04.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO04.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO04.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A6_DisableImage = CType(resources.GetObject("_GRUPPO04.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO04.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO04.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A8_TESTO = ""
        Me._GRUPPO04.A9_TESTOCHECKED = ""
        Me._GRUPPO04.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO04.BackgroundImage = CType(resources.GetObject("_GRUPPO04.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO04.Checked = False
        Me._GRUPPO04.CODE = ""
        Me._GRUPPO04.Location = New System.Drawing.Point(243, 5)
        Me._GRUPPO04.LONGCLICK = CType(2000, Long)
        Me._GRUPPO04.Name = "_GRUPPO04"
        Me._GRUPPO04.SHIFTMODE = 0
        Me._GRUPPO04.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO04.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO04.T2_FONTAUTOSIZE = True
        Me._GRUPPO04.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.T5_BORDOTESTO = False
        Me._GRUPPO04.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO04.TabIndex = 56
        Me._GRUPPO04.TabStop = False
        '
        '_btnPULS_8
        '
        Me._btnPULS_8.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_8.BackgroundImage = CType(resources.GetObject("_btnPULS_8.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_8.CODE = ""
        Me._btnPULS_8.DisableImage = CType(resources.GetObject("_btnPULS_8.DisableImage"), System.Drawing.Image)
        Me._btnPULS_8.Location = New System.Drawing.Point(409, 48)
        Me._btnPULS_8.MouseClickImage = CType(resources.GetObject("_btnPULS_8.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_8.MouseHoverImage = CType(resources.GetObject("_btnPULS_8.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_8.Name = "_btnPULS_8"
        Me._btnPULS_8.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_8.TabIndex = 1107
        Me._btnPULS_8.TabStop = False
        '
        '_GRUPPO07
        '
        Me._GRUPPO07.A0_BackImage = CType(resources.GetObject("_GRUPPO07.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO07.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO07.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO07.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO07.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO07.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO07.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO07.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO07.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A6_DisableImage = CType(resources.GetObject("_GRUPPO07.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO07.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO07.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A8_TESTO = ""
        Me._GRUPPO07.A9_TESTOCHECKED = ""
        Me._GRUPPO07.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO07.BackgroundImage = CType(resources.GetObject("_GRUPPO07.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO07.Checked = False
        Me._GRUPPO07.CODE = ""
        Me._GRUPPO07.Location = New System.Drawing.Point(162, 48)
        Me._GRUPPO07.LONGCLICK = CType(2000, Long)
        Me._GRUPPO07.Name = "_GRUPPO07"
        Me._GRUPPO07.SHIFTMODE = 0
        Me._GRUPPO07.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO07.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO07.T2_FONTAUTOSIZE = True
        Me._GRUPPO07.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.T5_BORDOTESTO = False
        Me._GRUPPO07.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO07.TabIndex = 59
        Me._GRUPPO07.TabStop = False
        '
        '_btnPULS_3
        '
        Me._btnPULS_3.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_3.BackgroundImage = CType(resources.GetObject("_btnPULS_3.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_3.CODE = ""
        Me._btnPULS_3.DisableImage = CType(resources.GetObject("_btnPULS_3.DisableImage"), System.Drawing.Image)
        Me._btnPULS_3.Location = New System.Drawing.Point(409, 5)
        Me._btnPULS_3.MouseClickImage = CType(resources.GetObject("_btnPULS_3.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_3.MouseHoverImage = CType(resources.GetObject("_btnPULS_3.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_3.Name = "_btnPULS_3"
        Me._btnPULS_3.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_3.TabIndex = 1106
        Me._btnPULS_3.TabStop = False
        '
        '_btnPULS_7
        '
        Me._btnPULS_7.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_7.BackgroundImage = CType(resources.GetObject("_btnPULS_7.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_7.CODE = ""
        Me._btnPULS_7.DisableImage = CType(resources.GetObject("_btnPULS_7.DisableImage"), System.Drawing.Image)
        Me._btnPULS_7.Location = New System.Drawing.Point(366, 48)
        Me._btnPULS_7.MouseClickImage = CType(resources.GetObject("_btnPULS_7.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_7.MouseHoverImage = CType(resources.GetObject("_btnPULS_7.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_7.Name = "_btnPULS_7"
        Me._btnPULS_7.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_7.TabIndex = 1105
        Me._btnPULS_7.TabStop = False
        '
        '_btnPULS_2
        '
        Me._btnPULS_2.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_2.BackgroundImage = CType(resources.GetObject("_btnPULS_2.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_2.CODE = ""
        Me._btnPULS_2.DisableImage = CType(resources.GetObject("_btnPULS_2.DisableImage"), System.Drawing.Image)
        Me._btnPULS_2.Location = New System.Drawing.Point(366, 5)
        Me._btnPULS_2.MouseClickImage = CType(resources.GetObject("_btnPULS_2.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_2.MouseHoverImage = CType(resources.GetObject("_btnPULS_2.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_2.Name = "_btnPULS_2"
        Me._btnPULS_2.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_2.TabIndex = 1104
        Me._btnPULS_2.TabStop = False
        '
        '_btnPULS_6
        '
        Me._btnPULS_6.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_6.BackgroundImage = CType(resources.GetObject("_btnPULS_6.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_6.CODE = ""
        Me._btnPULS_6.DisableImage = CType(resources.GetObject("_btnPULS_6.DisableImage"), System.Drawing.Image)
        Me._btnPULS_6.Location = New System.Drawing.Point(323, 48)
        Me._btnPULS_6.MouseClickImage = CType(resources.GetObject("_btnPULS_6.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_6.MouseHoverImage = CType(resources.GetObject("_btnPULS_6.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_6.Name = "_btnPULS_6"
        Me._btnPULS_6.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_6.TabIndex = 1103
        Me._btnPULS_6.TabStop = False
        '
        '_btnPULS_1
        '
        Me._btnPULS_1.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_1.BackgroundImage = CType(resources.GetObject("_btnPULS_1.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_1.CODE = ""
        Me._btnPULS_1.DisableImage = CType(resources.GetObject("_btnPULS_1.DisableImage"), System.Drawing.Image)
        Me._btnPULS_1.Location = New System.Drawing.Point(323, 5)
        Me._btnPULS_1.MouseClickImage = CType(resources.GetObject("_btnPULS_1.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_1.MouseHoverImage = CType(resources.GetObject("_btnPULS_1.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_1.Name = "_btnPULS_1"
        Me._btnPULS_1.Size = New System.Drawing.Size(40, 40)
        Me._btnPULS_1.TabIndex = 1102
        Me._btnPULS_1.TabStop = False
        '
        '_GRUPPO08
        '
        Me._GRUPPO08.A0_BackImage = CType(resources.GetObject("_GRUPPO08.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO08.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO08.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO08.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO08.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO08.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO08.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO08.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO08.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A6_DisableImage = CType(resources.GetObject("_GRUPPO08.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO08.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO08.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A8_TESTO = ""
        Me._GRUPPO08.A9_TESTOCHECKED = ""
        Me._GRUPPO08.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO08.BackgroundImage = CType(resources.GetObject("_GRUPPO08.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO08.Checked = False
        Me._GRUPPO08.CODE = ""
        Me._GRUPPO08.Location = New System.Drawing.Point(242, 48)
        Me._GRUPPO08.LONGCLICK = CType(2000, Long)
        Me._GRUPPO08.Name = "_GRUPPO08"
        Me._GRUPPO08.SHIFTMODE = 0
        Me._GRUPPO08.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO08.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO08.T2_FONTAUTOSIZE = True
        Me._GRUPPO08.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.T5_BORDOTESTO = False
        Me._GRUPPO08.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO08.TabIndex = 60
        Me._GRUPPO08.TabStop = False
        '
        '_GRUPPO02
        '
        Me._GRUPPO02.A0_BackImage = CType(resources.GetObject("_GRUPPO02.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO02.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO02.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO02.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO02.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO02.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO02.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO02.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO02.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A6_DisableImage = CType(resources.GetObject("_GRUPPO02.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO02.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO02.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A8_TESTO = ""
        Me._GRUPPO02.A9_TESTOCHECKED = ""
        Me._GRUPPO02.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO02.BackgroundImage = CType(resources.GetObject("_GRUPPO02.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO02.Checked = False
        Me._GRUPPO02.CODE = ""
        Me._GRUPPO02.Location = New System.Drawing.Point(83, 5)
        Me._GRUPPO02.LONGCLICK = CType(2000, Long)
        Me._GRUPPO02.Name = "_GRUPPO02"
        Me._GRUPPO02.SHIFTMODE = 0
        Me._GRUPPO02.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO02.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO02.T2_FONTAUTOSIZE = True
        Me._GRUPPO02.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T5_BORDOTESTO = False
        Me._GRUPPO02.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO02.TabIndex = 54
        Me._GRUPPO02.TabStop = False
        '
        '_GRUPPO01
        '
        Me._GRUPPO01.A0_BackImage = CType(resources.GetObject("_GRUPPO01.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO01.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO01.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO01.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO01.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO01.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO01.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO01.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO01.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A6_DisableImage = CType(resources.GetObject("_GRUPPO01.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO01.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO01.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A8_TESTO = ""
        Me._GRUPPO01.A9_TESTOCHECKED = ""
        Me._GRUPPO01.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO01.BackgroundImage = CType(resources.GetObject("_GRUPPO01.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO01.Checked = False
        Me._GRUPPO01.CODE = ""
        Me._GRUPPO01.Location = New System.Drawing.Point(3, 5)
        Me._GRUPPO01.LONGCLICK = CType(2000, Long)
        Me._GRUPPO01.Name = "_GRUPPO01"
        Me._GRUPPO01.SHIFTMODE = 0
        Me._GRUPPO01.Size = New System.Drawing.Size(77, 40)
        Me._GRUPPO01.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO01.T2_FONTAUTOSIZE = True
        Me._GRUPPO01.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.T5_BORDOTESTO = False
        Me._GRUPPO01.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._GRUPPO01.TabIndex = 53
        Me._GRUPPO01.TabStop = False
        '
        'A019_TouchTabacchi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._lsbDEBUG)
        Me.Controls.Add(Me._lblQTA)
        Me.Controls.Add(Me._picSfondo6)
        Me.Controls.Add(Me._picSfondo5)
        Me.Controls.Add(Me._picSfondo4)
        Me.Controls.Add(Me._picNoSfondo)
        Me.Controls.Add(Me._picSfondo3)
        Me.Controls.Add(Me._picSfondo1)
        Me.Controls.Add(Me._picSfondo2)
        Me.Controls.Add(Me._CTRLTouch2)
        Me.Controls.Add(Me._lblEditMode)
        Me.Controls.Add(Me._btnPULS_AUX)
        Me.Controls.Add(Me._txtTotale)
        Me.Controls.Add(Me._btnPULS_C)
        Me.Controls.Add(Me._ppb_TornaInVendita)
        Me.Controls.Add(Me._btnPULS_0)
        Me.Controls.Add(Me._GRUPPO03)
        Me.Controls.Add(Me._btnPULS_5)
        Me.Controls.Add(Me._btnPULS_9)
        Me.Controls.Add(Me._btnPULS_4)
        Me.Controls.Add(Me._GRUPPO06)
        Me.Controls.Add(Me._GRUPPO05)
        Me.Controls.Add(Me._GRUPPO04)
        Me.Controls.Add(Me._btnPULS_8)
        Me.Controls.Add(Me._GRUPPO07)
        Me.Controls.Add(Me._btnPULS_3)
        Me.Controls.Add(Me._btnPULS_7)
        Me.Controls.Add(Me._btnPULS_2)
        Me.Controls.Add(Me._btnPULS_6)
        Me.Controls.Add(Me._btnPULS_1)
        Me.Controls.Add(Me._GRUPPO08)
        Me.Controls.Add(Me._GRUPPO02)
        Me.Controls.Add(Me._GRUPPO01)
        Me.Name = NOMEFORM
        Me.Size = New System.Drawing.Size(1024, 740)
        CType(Me._picSfondo6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picNoSfondo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._CTRLTouch2.ResumeLayout(False)
        CType(Me._pcbBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbDisable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbClickRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbClick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbMouseHover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_AUX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ppb_TornaInVendita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
