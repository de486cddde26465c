<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A013_Touch
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A013_Touch))
        Me._pcbClickRed = New System.Windows.Forms.PictureBox
        Me._pcbDisable = New System.Windows.Forms.PictureBox
        Me._pcbClick = New System.Windows.Forms.PictureBox
        Me._pcbMouseHover = New System.Windows.Forms.PictureBox
        Me._pcbBackground = New System.Windows.Forms.PictureBox
        Me._picSfondo3 = New System.Windows.Forms.PictureBox
        Me._picSfondo2 = New System.Windows.Forms.PictureBox
        Me._picSfondo1 = New System.Windows.Forms.PictureBox
        Me._picNoSfondo = New System.Windows.Forms.PictureBox
        Me._pcbICON3 = New System.Windows.Forms.PictureBox
        Me._pcbICON2 = New System.Windows.Forms.PictureBox
        Me._pcbICON1 = New System.Windows.Forms.PictureBox
        Me._pcbICON0 = New System.Windows.Forms.PictureBox
        Me._pcbICON7 = New System.Windows.Forms.PictureBox
        Me._pcbICON6 = New System.Windows.Forms.PictureBox
        Me._pcbICON5 = New System.Windows.Forms.PictureBox
        Me._pcbICON4 = New System.Windows.Forms.PictureBox
        Me._pcbICON8 = New System.Windows.Forms.PictureBox
        Me._pcbICON11 = New System.Windows.Forms.PictureBox
        Me._pcbICON10 = New System.Windows.Forms.PictureBox
        Me._pcbICON9 = New System.Windows.Forms.PictureBox
        Me._SHIFT = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO15 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO14 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO13 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO12 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO11 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO10 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO09 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO08 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO07 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO06 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO05 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO04 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO03 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO02 = New PictureBoxPlusCheckedTextTimer
        Me._GRUPPO01 = New PictureBoxPlusCheckedTextTimer
        Me._CTRLTouch = New PanelTouch
        CType(Me._pcbClickRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbDisable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbClick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbMouseHover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picSfondo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picNoSfondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbICON9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._SHIFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pcbClickRed
        '
        Me._pcbClickRed.BackgroundImage = CType(resources.GetObject("_pcbClickRed.BackgroundImage"), System.Drawing.Image)
        Me._pcbClickRed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbClickRed.Location = New System.Drawing.Point(640, 119)
        Me._pcbClickRed.Name = "_pcbClickRed"
        Me._pcbClickRed.Size = New System.Drawing.Size(40, 40)
        Me._pcbClickRed.TabIndex = 20
        Me._pcbClickRed.TabStop = False
        '
        '_pcbDisable
        '
        Me._pcbDisable.BackgroundImage = CType(resources.GetObject("_pcbDisable.BackgroundImage"), System.Drawing.Image)
        Me._pcbDisable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbDisable.Location = New System.Drawing.Point(686, 165)
        Me._pcbDisable.Name = "_pcbDisable"
        Me._pcbDisable.Size = New System.Drawing.Size(40, 40)
        Me._pcbDisable.TabIndex = 24
        Me._pcbDisable.TabStop = False
        '
        '_pcbClick
        '
        Me._pcbClick.BackgroundImage = CType(resources.GetObject("_pcbClick.BackgroundImage"), System.Drawing.Image)
        Me._pcbClick.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbClick.Location = New System.Drawing.Point(640, 165)
        Me._pcbClick.Name = "_pcbClick"
        Me._pcbClick.Size = New System.Drawing.Size(40, 40)
        Me._pcbClick.TabIndex = 23
        Me._pcbClick.TabStop = False
        '
        '_pcbMouseHover
        '
        Me._pcbMouseHover.BackgroundImage = CType(resources.GetObject("_pcbMouseHover.BackgroundImage"), System.Drawing.Image)
        Me._pcbMouseHover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbMouseHover.Location = New System.Drawing.Point(594, 165)
        Me._pcbMouseHover.Name = "_pcbMouseHover"
        Me._pcbMouseHover.Size = New System.Drawing.Size(40, 40)
        Me._pcbMouseHover.TabIndex = 22
        Me._pcbMouseHover.TabStop = False
        '
        '_pcbBackground
        '
        Me._pcbBackground.BackgroundImage = CType(resources.GetObject("_pcbBackground.BackgroundImage"), System.Drawing.Image)
        Me._pcbBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbBackground.Location = New System.Drawing.Point(548, 165)
        Me._pcbBackground.Name = "_pcbBackground"
        Me._pcbBackground.Size = New System.Drawing.Size(40, 40)
        Me._pcbBackground.TabIndex = 21
        Me._pcbBackground.TabStop = False
        '
        '_picSfondo3
        '
        Me._picSfondo3.BackgroundImage = CType(resources.GetObject("_picSfondo3.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo3.Location = New System.Drawing.Point(151, 558)
        Me._picSfondo3.Name = "_picSfondo3"
        Me._picSfondo3.Size = New System.Drawing.Size(10, 10)
        Me._picSfondo3.TabIndex = 45
        Me._picSfondo3.TabStop = False
        Me._picSfondo3.Visible = False
        '
        '_picSfondo2
        '
        Me._picSfondo2.BackgroundImage = CType(resources.GetObject("_picSfondo2.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo2.Location = New System.Drawing.Point(135, 558)
        Me._picSfondo2.Name = "_picSfondo2"
        Me._picSfondo2.Size = New System.Drawing.Size(10, 10)
        Me._picSfondo2.TabIndex = 44
        Me._picSfondo2.TabStop = False
        Me._picSfondo2.Visible = False
        '
        '_picSfondo1
        '
        Me._picSfondo1.BackgroundImage = CType(resources.GetObject("_picSfondo1.BackgroundImage"), System.Drawing.Image)
        Me._picSfondo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picSfondo1.Location = New System.Drawing.Point(119, 558)
        Me._picSfondo1.Name = "_picSfondo1"
        Me._picSfondo1.Size = New System.Drawing.Size(10, 10)
        Me._picSfondo1.TabIndex = 43
        Me._picSfondo1.TabStop = False
        Me._picSfondo1.Visible = False
        '
        '_picNoSfondo
        '
        Me._picNoSfondo.BackColor = System.Drawing.SystemColors.ControlDark
        Me._picNoSfondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picNoSfondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picNoSfondo.Location = New System.Drawing.Point(103, 558)
        Me._picNoSfondo.Name = "_picNoSfondo"
        Me._picNoSfondo.Size = New System.Drawing.Size(10, 10)
        Me._picNoSfondo.TabIndex = 46
        Me._picNoSfondo.TabStop = False
        Me._picNoSfondo.Visible = False
        '
        '_pcbICON3
        '
        Me._pcbICON3.BackgroundImage = CType(resources.GetObject("_pcbICON3.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON3.Location = New System.Drawing.Point(686, 245)
        Me._pcbICON3.Name = "_pcbICON3"
        Me._pcbICON3.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON3.TabIndex = 50
        Me._pcbICON3.TabStop = False
        '
        '_pcbICON2
        '
        Me._pcbICON2.BackgroundImage = CType(resources.GetObject("_pcbICON2.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON2.Location = New System.Drawing.Point(640, 245)
        Me._pcbICON2.Name = "_pcbICON2"
        Me._pcbICON2.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON2.TabIndex = 49
        Me._pcbICON2.TabStop = False
        '
        '_pcbICON1
        '
        Me._pcbICON1.BackgroundImage = CType(resources.GetObject("_pcbICON1.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON1.Location = New System.Drawing.Point(594, 245)
        Me._pcbICON1.Name = "_pcbICON1"
        Me._pcbICON1.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON1.TabIndex = 48
        Me._pcbICON1.TabStop = False
        '
        '_pcbICON0
        '
        Me._pcbICON0.BackgroundImage = CType(resources.GetObject("_pcbICON0.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON0.Location = New System.Drawing.Point(548, 245)
        Me._pcbICON0.Name = "_pcbICON0"
        Me._pcbICON0.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON0.TabIndex = 47
        Me._pcbICON0.TabStop = False
        '
        '_pcbICON7
        '
        Me._pcbICON7.BackgroundImage = CType(resources.GetObject("_pcbICON7.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON7.Location = New System.Drawing.Point(686, 291)
        Me._pcbICON7.Name = "_pcbICON7"
        Me._pcbICON7.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON7.TabIndex = 72
        Me._pcbICON7.TabStop = False
        '
        '_pcbICON6
        '
        Me._pcbICON6.BackgroundImage = CType(resources.GetObject("_pcbICON6.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON6.Location = New System.Drawing.Point(640, 291)
        Me._pcbICON6.Name = "_pcbICON6"
        Me._pcbICON6.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON6.TabIndex = 71
        Me._pcbICON6.TabStop = False
        '
        '_pcbICON5
        '
        Me._pcbICON5.BackgroundImage = CType(resources.GetObject("_pcbICON5.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON5.Location = New System.Drawing.Point(594, 291)
        Me._pcbICON5.Name = "_pcbICON5"
        Me._pcbICON5.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON5.TabIndex = 70
        Me._pcbICON5.TabStop = False
        '
        '_pcbICON4
        '
        Me._pcbICON4.BackgroundImage = CType(resources.GetObject("_pcbICON4.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON4.Location = New System.Drawing.Point(548, 291)
        Me._pcbICON4.Name = "_pcbICON4"
        Me._pcbICON4.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON4.TabIndex = 69
        Me._pcbICON4.TabStop = False
        '
        '_pcbICON8
        '
        Me._pcbICON8.BackgroundImage = CType(resources.GetObject("_pcbICON8.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON8.Location = New System.Drawing.Point(548, 337)
        Me._pcbICON8.Name = "_pcbICON8"
        Me._pcbICON8.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON8.TabIndex = 73
        Me._pcbICON8.TabStop = False
        '
        '_pcbICON11
        '
        Me._pcbICON11.BackgroundImage = CType(resources.GetObject("_pcbICON11.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON11.Location = New System.Drawing.Point(686, 337)
        Me._pcbICON11.Name = "_pcbICON11"
        Me._pcbICON11.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON11.TabIndex = 76
        Me._pcbICON11.TabStop = False
        '
        '_pcbICON10
        '
        Me._pcbICON10.BackgroundImage = CType(resources.GetObject("_pcbICON10.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON10.Location = New System.Drawing.Point(640, 337)
        Me._pcbICON10.Name = "_pcbICON10"
        Me._pcbICON10.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON10.TabIndex = 75
        Me._pcbICON10.TabStop = False
        '
        '_pcbICON9
        '
        Me._pcbICON9.BackgroundImage = CType(resources.GetObject("_pcbICON9.BackgroundImage"), System.Drawing.Image)
        Me._pcbICON9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbICON9.Location = New System.Drawing.Point(594, 337)
        Me._pcbICON9.Name = "_pcbICON9"
        Me._pcbICON9.Size = New System.Drawing.Size(40, 40)
        Me._pcbICON9.TabIndex = 74
        Me._pcbICON9.TabStop = False
        '
        '_SHIFT
        '
        Me._SHIFT.A0_BackImage = CType(resources.GetObject("_SHIFT.A0_BackImage"), System.Drawing.Image)
        Me._SHIFT.A1_BackImageCHECKED = CType(resources.GetObject("_SHIFT.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._SHIFT.A2_MouseHoverImage = CType(resources.GetObject("_SHIFT.A2_MouseHoverImage"), System.Drawing.Image)
        Me._SHIFT.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_SHIFT.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._SHIFT.A4_MouseClickImage = CType(resources.GetObject("_SHIFT.A4_MouseClickImage"), System.Drawing.Image)
        Me._SHIFT.A5_MouseClickImageCHECKED = CType(resources.GetObject("_SHIFT.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._SHIFT.A6_DisableImage = CType(resources.GetObject("_SHIFT.A6_DisableImage"), System.Drawing.Image)
        Me._SHIFT.A7_DisableImageCHECKED = CType(resources.GetObject("_SHIFT.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._SHIFT.A8_TESTO = ""
        Me._SHIFT.A9_TESTOCHECKED = ""
        Me._SHIFT.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._SHIFT.BackgroundImage = CType(resources.GetObject("_SHIFT.BackgroundImage"), System.Drawing.Image)
        Me._SHIFT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._SHIFT.Checked = False
        Me._SHIFT.CODE = ""
        Me._SHIFT.Location = New System.Drawing.Point(1, 542)
        Me._SHIFT.LONGCLICK = CType(2000, Long)
        Me._SHIFT.Name = "_SHIFT"
        Me._SHIFT.SHIFTMODE = 0
        Me._SHIFT.Size = New System.Drawing.Size(75, 34)
        Me._SHIFT.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SHIFT.T2_FONTAUTOSIZE = True
        Me._SHIFT.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._SHIFT.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._SHIFT.T5_BORDOTESTO = False
        Me._SHIFT.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._SHIFT.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._SHIFT.TabIndex = 68
        Me._SHIFT.TabStop = False
        '
        '_GRUPPO15
        '
        Me._GRUPPO15.A0_BackImage = CType(resources.GetObject("_GRUPPO15.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO15.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO15.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO15.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO15.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO15.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO15.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO15.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO15.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO15.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO15.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO15.A6_DisableImage = CType(resources.GetObject("_GRUPPO15.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO15.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO15.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO15.A8_TESTO = ""
        Me._GRUPPO15.A9_TESTOCHECKED = ""
        Me._GRUPPO15.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO15.BackgroundImage = CType(resources.GetObject("_GRUPPO15.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO15.Checked = False
        Me._GRUPPO15.CODE = ""
        Me._GRUPPO15.Location = New System.Drawing.Point(1, 506)
        Me._GRUPPO15.LONGCLICK = CType(2000, Long)
        Me._GRUPPO15.Name = "_GRUPPO15"
        Me._GRUPPO15.SHIFTMODE = 0
        Me._GRUPPO15.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO15.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO15.T2_FONTAUTOSIZE = True
        Me._GRUPPO15.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO15.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO15.T5_BORDOTESTO = False
        Me._GRUPPO15.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO15.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO15.TabIndex = 67
        Me._GRUPPO15.TabStop = False
        '
        '_GRUPPO14
        '
        Me._GRUPPO14.A0_BackImage = CType(resources.GetObject("_GRUPPO14.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO14.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO14.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO14.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO14.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO14.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO14.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO14.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO14.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO14.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO14.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO14.A6_DisableImage = CType(resources.GetObject("_GRUPPO14.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO14.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO14.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO14.A8_TESTO = ""
        Me._GRUPPO14.A9_TESTOCHECKED = ""
        Me._GRUPPO14.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO14.BackgroundImage = CType(resources.GetObject("_GRUPPO14.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO14.Checked = False
        Me._GRUPPO14.CODE = ""
        Me._GRUPPO14.Location = New System.Drawing.Point(1, 470)
        Me._GRUPPO14.LONGCLICK = CType(2000, Long)
        Me._GRUPPO14.Name = "_GRUPPO14"
        Me._GRUPPO14.SHIFTMODE = 0
        Me._GRUPPO14.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO14.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO14.T2_FONTAUTOSIZE = True
        Me._GRUPPO14.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO14.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO14.T5_BORDOTESTO = False
        Me._GRUPPO14.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO14.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO14.TabIndex = 66
        Me._GRUPPO14.TabStop = False
        '
        '_GRUPPO13
        '
        Me._GRUPPO13.A0_BackImage = CType(resources.GetObject("_GRUPPO13.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO13.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO13.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO13.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO13.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO13.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO13.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO13.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO13.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO13.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO13.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO13.A6_DisableImage = CType(resources.GetObject("_GRUPPO13.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO13.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO13.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO13.A8_TESTO = ""
        Me._GRUPPO13.A9_TESTOCHECKED = ""
        Me._GRUPPO13.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO13.BackgroundImage = CType(resources.GetObject("_GRUPPO13.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO13.Checked = False
        Me._GRUPPO13.CODE = ""
        Me._GRUPPO13.Location = New System.Drawing.Point(1, 434)
        Me._GRUPPO13.LONGCLICK = CType(2000, Long)
        Me._GRUPPO13.Name = "_GRUPPO13"
        Me._GRUPPO13.SHIFTMODE = 0
        Me._GRUPPO13.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO13.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO13.T2_FONTAUTOSIZE = True
        Me._GRUPPO13.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO13.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO13.T5_BORDOTESTO = False
        Me._GRUPPO13.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO13.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO13.TabIndex = 65
        Me._GRUPPO13.TabStop = False
        '
        '_GRUPPO12
        '
        Me._GRUPPO12.A0_BackImage = CType(resources.GetObject("_GRUPPO12.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO12.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO12.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO12.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO12.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO12.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO12.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO12.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO12.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO12.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO12.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO12.A6_DisableImage = CType(resources.GetObject("_GRUPPO12.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO12.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO12.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO12.A8_TESTO = ""
        Me._GRUPPO12.A9_TESTOCHECKED = ""
        Me._GRUPPO12.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO12.BackgroundImage = CType(resources.GetObject("_GRUPPO12.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO12.Checked = False
        Me._GRUPPO12.CODE = ""
        Me._GRUPPO12.Location = New System.Drawing.Point(1, 398)
        Me._GRUPPO12.LONGCLICK = CType(2000, Long)
        Me._GRUPPO12.Name = "_GRUPPO12"
        Me._GRUPPO12.SHIFTMODE = 0
        Me._GRUPPO12.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO12.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO12.T2_FONTAUTOSIZE = True
        Me._GRUPPO12.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO12.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO12.T5_BORDOTESTO = False
        Me._GRUPPO12.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO12.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO12.TabIndex = 64
        Me._GRUPPO12.TabStop = False
        '
        '_GRUPPO11
        '
        Me._GRUPPO11.A0_BackImage = CType(resources.GetObject("_GRUPPO11.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO11.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO11.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO11.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO11.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO11.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO11.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO11.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO11.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO11.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO11.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO11.A6_DisableImage = CType(resources.GetObject("_GRUPPO11.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO11.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO11.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO11.A8_TESTO = ""
        Me._GRUPPO11.A9_TESTOCHECKED = ""
        Me._GRUPPO11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO11.BackgroundImage = CType(resources.GetObject("_GRUPPO11.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO11.Checked = False
        Me._GRUPPO11.CODE = ""
        Me._GRUPPO11.Location = New System.Drawing.Point(1, 362)
        Me._GRUPPO11.LONGCLICK = CType(2000, Long)
        Me._GRUPPO11.Name = "_GRUPPO11"
        Me._GRUPPO11.SHIFTMODE = 0
        Me._GRUPPO11.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO11.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO11.T2_FONTAUTOSIZE = True
        Me._GRUPPO11.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO11.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO11.T5_BORDOTESTO = False
        Me._GRUPPO11.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO11.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO11.TabIndex = 63
        Me._GRUPPO11.TabStop = False
        '
        '_GRUPPO10
        '
        Me._GRUPPO10.A0_BackImage = CType(resources.GetObject("_GRUPPO10.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO10.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO10.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO10.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO10.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO10.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO10.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO10.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO10.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO10.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO10.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO10.A6_DisableImage = CType(resources.GetObject("_GRUPPO10.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO10.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO10.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO10.A8_TESTO = ""
        Me._GRUPPO10.A9_TESTOCHECKED = ""
        Me._GRUPPO10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO10.BackgroundImage = CType(resources.GetObject("_GRUPPO10.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO10.Checked = False
        Me._GRUPPO10.CODE = ""
        Me._GRUPPO10.Location = New System.Drawing.Point(1, 326)
        Me._GRUPPO10.LONGCLICK = CType(2000, Long)
        Me._GRUPPO10.Name = "_GRUPPO10"
        Me._GRUPPO10.SHIFTMODE = 0
        Me._GRUPPO10.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO10.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO10.T2_FONTAUTOSIZE = True
        Me._GRUPPO10.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO10.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO10.T5_BORDOTESTO = False
        Me._GRUPPO10.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO10.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO10.TabIndex = 62
        Me._GRUPPO10.TabStop = False
        '
        '_GRUPPO09
        '
        Me._GRUPPO09.A0_BackImage = CType(resources.GetObject("_GRUPPO09.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO09.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO09.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO09.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO09.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO09.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO09.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO09.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO09.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO09.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO09.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO09.A6_DisableImage = CType(resources.GetObject("_GRUPPO09.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO09.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO09.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO09.A8_TESTO = ""
        Me._GRUPPO09.A9_TESTOCHECKED = ""
        Me._GRUPPO09.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO09.BackgroundImage = CType(resources.GetObject("_GRUPPO09.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO09.Checked = False
        Me._GRUPPO09.CODE = ""
        Me._GRUPPO09.Location = New System.Drawing.Point(1, 290)
        Me._GRUPPO09.LONGCLICK = CType(2000, Long)
        Me._GRUPPO09.Name = "_GRUPPO09"
        Me._GRUPPO09.SHIFTMODE = 0
        Me._GRUPPO09.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO09.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO09.T2_FONTAUTOSIZE = True
        Me._GRUPPO09.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO09.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO09.T5_BORDOTESTO = False
        Me._GRUPPO09.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO09.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO09.TabIndex = 61
        Me._GRUPPO09.TabStop = False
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
        Me._GRUPPO08.Location = New System.Drawing.Point(1, 254)
        Me._GRUPPO08.LONGCLICK = CType(2000, Long)
        Me._GRUPPO08.Name = "_GRUPPO08"
        Me._GRUPPO08.SHIFTMODE = 0
        Me._GRUPPO08.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO08.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO08.T2_FONTAUTOSIZE = True
        Me._GRUPPO08.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.T5_BORDOTESTO = False
        Me._GRUPPO08.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.TabIndex = 60
        Me._GRUPPO08.TabStop = False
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
        Me._GRUPPO07.Location = New System.Drawing.Point(1, 218)
        Me._GRUPPO07.LONGCLICK = CType(2000, Long)
        Me._GRUPPO07.Name = "_GRUPPO07"
        Me._GRUPPO07.SHIFTMODE = 0
        Me._GRUPPO07.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO07.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO07.T2_FONTAUTOSIZE = True
        Me._GRUPPO07.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.T5_BORDOTESTO = False
        Me._GRUPPO07.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.TabIndex = 59
        Me._GRUPPO07.TabStop = False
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
        Me._GRUPPO06.Location = New System.Drawing.Point(1, 182)
        Me._GRUPPO06.LONGCLICK = CType(2000, Long)
        Me._GRUPPO06.Name = "_GRUPPO06"
        Me._GRUPPO06.SHIFTMODE = 0
        Me._GRUPPO06.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO06.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO06.T2_FONTAUTOSIZE = True
        Me._GRUPPO06.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO06.T5_BORDOTESTO = False
        Me._GRUPPO06.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
        Me._GRUPPO05.Location = New System.Drawing.Point(1, 146)
        Me._GRUPPO05.LONGCLICK = CType(2000, Long)
        Me._GRUPPO05.Name = "_GRUPPO05"
        Me._GRUPPO05.SHIFTMODE = 0
        Me._GRUPPO05.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO05.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO05.T2_FONTAUTOSIZE = True
        Me._GRUPPO05.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO05.T5_BORDOTESTO = False
        Me._GRUPPO05.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
        Me._GRUPPO04.Location = New System.Drawing.Point(1, 110)
        Me._GRUPPO04.LONGCLICK = CType(2000, Long)
        Me._GRUPPO04.Name = "_GRUPPO04"
        Me._GRUPPO04.SHIFTMODE = 0
        Me._GRUPPO04.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO04.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO04.T2_FONTAUTOSIZE = True
        Me._GRUPPO04.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.T5_BORDOTESTO = False
        Me._GRUPPO04.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.TabIndex = 56
        Me._GRUPPO04.TabStop = False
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
        Me._GRUPPO03.Location = New System.Drawing.Point(1, 74)
        Me._GRUPPO03.LONGCLICK = CType(2000, Long)
        Me._GRUPPO03.Name = "_GRUPPO03"
        Me._GRUPPO03.SHIFTMODE = 0
        Me._GRUPPO03.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO03.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO03.T2_FONTAUTOSIZE = True
        Me._GRUPPO03.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.T5_BORDOTESTO = False
        Me._GRUPPO03.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.TabIndex = 55
        Me._GRUPPO03.TabStop = False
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
        Me._GRUPPO02.Location = New System.Drawing.Point(1, 38)
        Me._GRUPPO02.LONGCLICK = CType(2000, Long)
        Me._GRUPPO02.Name = "_GRUPPO02"
        Me._GRUPPO02.SHIFTMODE = 0
        Me._GRUPPO02.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO02.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO02.T2_FONTAUTOSIZE = True
        Me._GRUPPO02.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T5_BORDOTESTO = False
        Me._GRUPPO02.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
        Me._GRUPPO01.Location = New System.Drawing.Point(1, 2)
        Me._GRUPPO01.LONGCLICK = CType(2000, Long)
        Me._GRUPPO01.Name = "_GRUPPO01"
        Me._GRUPPO01.SHIFTMODE = 0
        Me._GRUPPO01.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO01.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO01.T2_FONTAUTOSIZE = True
        Me._GRUPPO01.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.T5_BORDOTESTO = False
        Me._GRUPPO01.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.TabIndex = 53
        Me._GRUPPO01.TabStop = False
        '
        '_CTRLTouch
        '
        Me._CTRLTouch.BackColor = System.Drawing.Color.Silver
        Me._CTRLTouch.Location = New System.Drawing.Point(78, 2)
        Me._CTRLTouch.MODALITAFUNZIONAMENTO = False
        Me._CTRLTouch.Name = "_CTRLTouch"
        Me._CTRLTouch.Size = New System.Drawing.Size(432, 576)
        Me._CTRLTouch.TabIndex = 0
        Me._CTRLTouch.TOUCHDisableImage = Nothing
        Me._CTRLTouch.TOUCHMouseClickImage = Nothing
        Me._CTRLTouch.TOUCHMouseHoverImage = Nothing
        Me._CTRLTouch.TOUCHNormalImage = Nothing
        '
        'A013_Touch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._GRUPPO03)
        Me.Controls.Add(Me._picSfondo1)
        Me.Controls.Add(Me._pcbICON11)
        Me.Controls.Add(Me._picSfondo2)
        Me.Controls.Add(Me._pcbICON10)
        Me.Controls.Add(Me._picSfondo3)
        Me.Controls.Add(Me._pcbICON9)
        Me.Controls.Add(Me._picNoSfondo)
        Me.Controls.Add(Me._pcbICON8)
        Me.Controls.Add(Me._pcbICON7)
        Me.Controls.Add(Me._pcbICON6)
        Me.Controls.Add(Me._pcbICON5)
        Me.Controls.Add(Me._pcbICON4)
        Me.Controls.Add(Me._SHIFT)
        Me.Controls.Add(Me._GRUPPO15)
        Me.Controls.Add(Me._GRUPPO14)
        Me.Controls.Add(Me._GRUPPO13)
        Me.Controls.Add(Me._GRUPPO12)
        Me.Controls.Add(Me._GRUPPO11)
        Me.Controls.Add(Me._GRUPPO10)
        Me.Controls.Add(Me._GRUPPO09)
        Me.Controls.Add(Me._GRUPPO08)
        Me.Controls.Add(Me._GRUPPO07)
        Me.Controls.Add(Me._GRUPPO06)
        Me.Controls.Add(Me._GRUPPO05)
        Me.Controls.Add(Me._GRUPPO04)
        Me.Controls.Add(Me._GRUPPO02)
        Me.Controls.Add(Me._GRUPPO01)
        Me.Controls.Add(Me._pcbICON3)
        Me.Controls.Add(Me._pcbICON2)
        Me.Controls.Add(Me._pcbICON1)
        Me.Controls.Add(Me._pcbICON0)
        Me.Controls.Add(Me._pcbDisable)
        Me.Controls.Add(Me._pcbClick)
        Me.Controls.Add(Me._pcbMouseHover)
        Me.Controls.Add(Me._pcbBackground)
        Me.Controls.Add(Me._pcbClickRed)
        Me.Controls.Add(Me._CTRLTouch)
        Me.Name = NOMEFORM
        Me.Size = New System.Drawing.Size(512, 580)
        CType(Me._pcbClickRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbDisable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbClick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbMouseHover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picSfondo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picNoSfondo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbICON9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._SHIFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _CTRLTouch As Retail.PanelTouch
    Friend WithEvents _pcbClickRed As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbDisable As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbClick As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbMouseHover As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbBackground As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo3 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo2 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo1 As System.Windows.Forms.PictureBox
    Friend WithEvents _picNoSfondo As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON3 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON2 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON1 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON0 As System.Windows.Forms.PictureBox
    Friend WithEvents _GRUPPO01 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO02 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO04 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO03 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO08 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO07 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO06 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO05 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _SHIFT As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO15 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO14 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO13 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO12 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO11 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO10 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO09 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _pcbICON7 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON6 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON5 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON4 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON8 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON11 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON10 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON9 As System.Windows.Forms.PictureBox

End Class
