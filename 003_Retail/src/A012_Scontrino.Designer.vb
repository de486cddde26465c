Partial Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A012_Scontrino))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._gridArticoli = New System.Windows.Forms.DataGrid
        Me._lblScartaConfezione = New System.Windows.Forms.Label
        Me._txtCodFisc = New System.Windows.Forms.TextBox
        Me._txtPiva = New System.Windows.Forms.TextBox
        Me._txtTextPiva = New System.Windows.Forms.TextBox
        Me._txtTextCodFisc = New System.Windows.Forms.TextBox
        Me._txtCodTurno = New System.Windows.Forms.TextBox
        Me._txtCodOperatore = New System.Windows.Forms.TextBox
        Me._txtCodCliente = New System.Windows.Forms.TextBox
        Me._txtCodArticolo = New System.Windows.Forms.TextBox
        Me._pbRestoScontrino = New System.Windows.Forms.PictureBox
        Me._pbTotaleScontrino = New System.Windows.Forms.PictureBox
        Me._txtArticoliNumber = New System.Windows.Forms.TextBox
        Me._txtTastierinoOutput = New System.Windows.Forms.TextBox
        Me._txtRestoConto = New System.Windows.Forms.TextBox
        Me._txtTotale = New System.Windows.Forms.TextBox
        Me._picConto = New System.Windows.Forms.PictureBox
        Me._txtConto = New System.Windows.Forms.TextBox
        Me._picTurno = New System.Windows.Forms.PictureBox
        Me._picOperatore = New System.Windows.Forms.PictureBox
        Me._picArticolo_OFF = New System.Windows.Forms.PictureBox
        Me._picCliente_OFF = New System.Windows.Forms.PictureBox
        Me.scartaConfezioni = New System.Windows.Forms.Timer(Me.components)
        Me._timerDisplay = New System.Windows.Forms.Timer(Me.components)
        Me._timerSubtotaleDisplay = New System.Windows.Forms.Timer(Me.components)
        Me._picCliente_ON = New System.Windows.Forms.PictureBox
        Me._picArticolo_ON = New System.Windows.Forms.PictureBox
        Me._gridDataNEW = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.U = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.U1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.U2 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.U3 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.U4 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DESCRIZIONE2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RICHIEDIQUANTITA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.STATOCOMANDA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._timerAggiorna = New System.Windows.Forms.Timer(Me.components)
        Me._timerAsporto = New System.Windows.Forms.Timer(Me.components)
        Me._lblspiaStatoComande = New System.Windows.Forms.Label
        Me._timerSpiaStatoComande = New System.Windows.Forms.Timer(Me.components)
        Me._timerSubtotaleDisplayPostArticolo = New System.Windows.Forms.Timer(Me.components)
        Me._lblAcconto = New System.Windows.Forms.Label
        Me._TimerTurni = New System.Windows.Forms.Timer(Me.components)
        Me._lblProssimaUscita = New System.Windows.Forms.Label
        Me._lblUscita1 = New System.Windows.Forms.Label
        Me._lblUscita2 = New System.Windows.Forms.Label
        Me._lblUscita3 = New System.Windows.Forms.Label
        Me._lblUscita4 = New System.Windows.Forms.Label
        Me._lblRestRestTicket = New System.Windows.Forms.Label
        Me._timerSafePay = New System.Windows.Forms.Timer(Me.components)
        Me._lblScontoSuTOT = New System.Windows.Forms.Label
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
        Me._btnPULS_OK = New Retail.PictureBoxPlus
        Me._btnPULS_Virgola = New Retail.PictureBoxPlus
        Me._btnPULS_C = New Retail.PictureBoxPlus
        Me._btnPULS_0 = New Retail.PictureBoxPlus
        Me._btnPULS_5 = New Retail.PictureBoxPlus
        Me._btnPULS_9 = New Retail.PictureBoxPlus
        Me._btnPULS_4 = New Retail.PictureBoxPlus
        Me._btnPULS_8 = New Retail.PictureBoxPlus
        Me._btnPULS_3 = New Retail.PictureBoxPlus
        Me._btnPULS_7 = New Retail.PictureBoxPlus
        Me._btnPULS_2 = New Retail.PictureBoxPlus
        Me._btnPULS_6 = New Retail.PictureBoxPlus
        Me._btnPULS_1 = New Retail.PictureBoxPlus
        Me._btnPULS_FN02 = New Retail.PictureBoxPlus
        Me._btnPULS_FN01 = New Retail.PictureBoxPlus
        Me._btnPULS_BuoniPasto = New Retail.PictureBoxPlus
        Me._rdbConto01 = New Retail.PictureBoxPlusCheckedTextTimer
        Me._btnChiudiConto = New Retail.PictureBoxPlus
        Me._rdbListino05 = New Retail.PictureBoxPlusChecked
        Me._rdbListino04 = New Retail.PictureBoxPlusChecked
        Me._rdbListino03 = New Retail.PictureBoxPlusChecked
        Me._rdbListino02 = New Retail.PictureBoxPlusChecked
        Me._rdbListino01 = New Retail.PictureBoxPlusChecked
        Me._rdbConto02 = New Retail.PictureBoxPlusCheckedTextTimer
        Me._rdbContoXX = New Retail.PictureBoxPlusCheckedTextTimer
        Me._btnStampaComande_Timer = New Retail.PictureBoxPlusTimer
        Me._btnMaggiorazione = New Retail.PictureBoxPlus
        Me._btnSconto = New Retail.PictureBoxPlus
        Me._chkEmettiDocumento = New Retail.PictureBoxPlusChecked
        Me._txtCodOperatoreImposto = New System.Windows.Forms.TextBox
        CType(Me._gridArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbRestoScontrino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbTotaleScontrino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picConto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picTurno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picArticolo_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picCliente_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picCliente_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picArticolo_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gridDataNEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_Virgola, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_FN02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_FN01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnPULS_BuoniPasto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbConto01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnChiudiConto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbListino05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbListino04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbListino03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbListino02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbListino01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbConto02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._rdbContoXX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnStampaComande_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnMaggiorazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._chkEmettiDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridArticoli
        '
        Me._gridArticoli.CaptionVisible = False
        Me._gridArticoli.DataMember = ""
        Me._gridArticoli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridArticoli.Location = New System.Drawing.Point(74, 161)
        Me._gridArticoli.Name = "_gridArticoli"
        Me._gridArticoli.ReadOnly = True
        Me._gridArticoli.Size = New System.Drawing.Size(435, 295)
        Me._gridArticoli.TabIndex = 5
        Me._gridArticoli.Visible = False
        '
        '_lblScartaConfezione
        '
        Me._lblScartaConfezione.BackColor = System.Drawing.Color.Red
        Me._lblScartaConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScartaConfezione.ForeColor = System.Drawing.Color.White
        Me._lblScartaConfezione.Location = New System.Drawing.Point(126, 62)
        Me._lblScartaConfezione.Name = "_lblScartaConfezione"
        Me._lblScartaConfezione.Size = New System.Drawing.Size(160, 18)
        Me._lblScartaConfezione.TabIndex = 9
        Me._lblScartaConfezione.Text = "SCARTATA CONFEZIONE"
        Me._lblScartaConfezione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblScartaConfezione.Visible = False
        '
        '_txtCodFisc
        '
        Me._txtCodFisc.BackColor = System.Drawing.Color.White
        Me._txtCodFisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodFisc.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCodFisc.Location = New System.Drawing.Point(277, 136)
        Me._txtCodFisc.MaxLength = 16
        Me._txtCodFisc.Name = "_txtCodFisc"
        Me._txtCodFisc.ReadOnly = True
        Me._txtCodFisc.Size = New System.Drawing.Size(232, 23)
        Me._txtCodFisc.TabIndex = 2
        Me._txtCodFisc.Visible = False
        '
        '_txtPiva
        '
        Me._txtPiva.BackColor = System.Drawing.Color.White
        Me._txtPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPiva.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPiva.Location = New System.Drawing.Point(277, 110)
        Me._txtPiva.MaxLength = 11
        Me._txtPiva.Name = "_txtPiva"
        Me._txtPiva.ReadOnly = True
        Me._txtPiva.Size = New System.Drawing.Size(232, 23)
        Me._txtPiva.TabIndex = 0
        Me._txtPiva.Visible = False
        '
        '_txtTextPiva
        '
        Me._txtTextPiva.BackColor = System.Drawing.Color.Blue
        Me._txtTextPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTextPiva.ForeColor = System.Drawing.Color.White
        Me._txtTextPiva.Location = New System.Drawing.Point(74, 109)
        Me._txtTextPiva.MaxLength = 20
        Me._txtTextPiva.Multiline = True
        Me._txtTextPiva.Name = "_txtTextPiva"
        Me._txtTextPiva.ReadOnly = True
        Me._txtTextPiva.Size = New System.Drawing.Size(200, 24)
        Me._txtTextPiva.TabIndex = 11
        Me._txtTextPiva.Text = "Partita IVA"
        Me._txtTextPiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtTextPiva.Visible = False
        '
        '_txtTextCodFisc
        '
        Me._txtTextCodFisc.BackColor = System.Drawing.Color.Blue
        Me._txtTextCodFisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTextCodFisc.ForeColor = System.Drawing.Color.White
        Me._txtTextCodFisc.Location = New System.Drawing.Point(74, 136)
        Me._txtTextCodFisc.MaxLength = 20
        Me._txtTextCodFisc.Multiline = True
        Me._txtTextCodFisc.Name = "_txtTextCodFisc"
        Me._txtTextCodFisc.ReadOnly = True
        Me._txtTextCodFisc.Size = New System.Drawing.Size(200, 24)
        Me._txtTextCodFisc.TabIndex = 13
        Me._txtTextCodFisc.Text = "Codice Fiscale"
        Me._txtTextCodFisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtTextCodFisc.Visible = False
        '
        '_txtCodTurno
        '
        Me._txtCodTurno.BackColor = System.Drawing.Color.Blue
        Me._txtCodTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodTurno.ForeColor = System.Drawing.Color.White
        Me._txtCodTurno.Location = New System.Drawing.Point(304, 135)
        Me._txtCodTurno.MaxLength = 20
        Me._txtCodTurno.Multiline = True
        Me._txtCodTurno.Name = "_txtCodTurno"
        Me._txtCodTurno.ReadOnly = True
        Me._txtCodTurno.Size = New System.Drawing.Size(105, 24)
        Me._txtCodTurno.TabIndex = 3
        '
        '_txtCodOperatore
        '
        Me._txtCodOperatore.BackColor = System.Drawing.Color.Blue
        Me._txtCodOperatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodOperatore.ForeColor = System.Drawing.Color.White
        Me._txtCodOperatore.Location = New System.Drawing.Point(102, 135)
        Me._txtCodOperatore.MaxLength = 20
        Me._txtCodOperatore.Multiline = True
        Me._txtCodOperatore.Name = "_txtCodOperatore"
        Me._txtCodOperatore.ReadOnly = True
        Me._txtCodOperatore.Size = New System.Drawing.Size(172, 24)
        Me._txtCodOperatore.TabIndex = 14
        '
        '_txtCodCliente
        '
        Me._txtCodCliente.BackColor = System.Drawing.Color.Blue
        Me._txtCodCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodCliente.ForeColor = System.Drawing.Color.White
        Me._txtCodCliente.Location = New System.Drawing.Point(102, 109)
        Me._txtCodCliente.MaxLength = 20
        Me._txtCodCliente.Multiline = True
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.ReadOnly = True
        Me._txtCodCliente.Size = New System.Drawing.Size(172, 24)
        Me._txtCodCliente.TabIndex = 12
        '
        '_txtCodArticolo
        '
        Me._txtCodArticolo.BackColor = System.Drawing.Color.White
        Me._txtCodArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArticolo.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCodArticolo.Location = New System.Drawing.Point(304, 109)
        Me._txtCodArticolo.MaxLength = 500
        Me._txtCodArticolo.Name = "_txtCodArticolo"
        Me._txtCodArticolo.Size = New System.Drawing.Size(205, 23)
        Me._txtCodArticolo.TabIndex = 1
        '
        '_pbRestoScontrino
        '
        Me._pbRestoScontrino.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._pbRestoScontrino.BackgroundImage = CType(resources.GetObject("_pbRestoScontrino.BackgroundImage"), System.Drawing.Image)
        Me._pbRestoScontrino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbRestoScontrino.Location = New System.Drawing.Point(78, 6)
        Me._pbRestoScontrino.Name = "_pbRestoScontrino"
        Me._pbRestoScontrino.Size = New System.Drawing.Size(38, 75)
        Me._pbRestoScontrino.TabIndex = 118
        Me._pbRestoScontrino.TabStop = False
        Me._pbRestoScontrino.Visible = False
        '
        '_pbTotaleScontrino
        '
        Me._pbTotaleScontrino.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pbTotaleScontrino.BackgroundImage = CType(resources.GetObject("_pbTotaleScontrino.BackgroundImage"), System.Drawing.Image)
        Me._pbTotaleScontrino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbTotaleScontrino.Location = New System.Drawing.Point(78, 6)
        Me._pbTotaleScontrino.Name = "_pbTotaleScontrino"
        Me._pbTotaleScontrino.Size = New System.Drawing.Size(38, 75)
        Me._pbTotaleScontrino.TabIndex = 101
        Me._pbTotaleScontrino.TabStop = False
        '
        '_txtArticoliNumber
        '
        Me._txtArticoliNumber.BackColor = System.Drawing.Color.Blue
        Me._txtArticoliNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtArticoliNumber.ForeColor = System.Drawing.Color.White
        Me._txtArticoliNumber.Location = New System.Drawing.Point(74, 83)
        Me._txtArticoliNumber.Multiline = True
        Me._txtArticoliNumber.Name = "_txtArticoliNumber"
        Me._txtArticoliNumber.ReadOnly = True
        Me._txtArticoliNumber.Size = New System.Drawing.Size(435, 24)
        Me._txtArticoliNumber.TabIndex = 10
        Me._txtArticoliNumber.Text = "ULT. TOT."
        '
        '_txtTastierinoOutput
        '
        Me._txtTastierinoOutput.BackColor = System.Drawing.Color.Red
        Me._txtTastierinoOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastierinoOutput.ForeColor = System.Drawing.Color.Black
        Me._txtTastierinoOutput.Location = New System.Drawing.Point(155, 429)
        Me._txtTastierinoOutput.Multiline = True
        Me._txtTastierinoOutput.Name = "_txtTastierinoOutput"
        Me._txtTastierinoOutput.Size = New System.Drawing.Size(203, 24)
        Me._txtTastierinoOutput.TabIndex = 7
        Me._txtTastierinoOutput.Visible = False
        '
        '_txtRestoConto
        '
        Me._txtRestoConto.BackColor = System.Drawing.Color.Green
        Me._txtRestoConto.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRestoConto.ForeColor = System.Drawing.Color.White
        Me._txtRestoConto.Location = New System.Drawing.Point(74, 2)
        Me._txtRestoConto.Multiline = True
        Me._txtRestoConto.Name = "_txtRestoConto"
        Me._txtRestoConto.ReadOnly = True
        Me._txtRestoConto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._txtRestoConto.Size = New System.Drawing.Size(362, 84)
        Me._txtRestoConto.TabIndex = 8
        Me._txtRestoConto.Text = "0,0"
        Me._txtRestoConto.Visible = False
        '
        '_txtTotale
        '
        Me._txtTotale.BackColor = System.Drawing.Color.Blue
        Me._txtTotale.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotale.ForeColor = System.Drawing.Color.White
        Me._txtTotale.Location = New System.Drawing.Point(74, 2)
        Me._txtTotale.Multiline = True
        Me._txtTotale.Name = "_txtTotale"
        Me._txtTotale.ReadOnly = True
        Me._txtTotale.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._txtTotale.Size = New System.Drawing.Size(362, 84)
        Me._txtTotale.TabIndex = 80
        Me._txtTotale.Text = "0,0"
        '
        '_picConto
        '
        Me._picConto.BackgroundImage = CType(resources.GetObject("_picConto.BackgroundImage"), System.Drawing.Image)
        Me._picConto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picConto.Location = New System.Drawing.Point(412, 135)
        Me._picConto.Name = "_picConto"
        Me._picConto.Size = New System.Drawing.Size(24, 24)
        Me._picConto.TabIndex = 123
        Me._picConto.TabStop = False
        '
        '_txtConto
        '
        Me._txtConto.BackColor = System.Drawing.Color.Blue
        Me._txtConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtConto.ForeColor = System.Drawing.Color.White
        Me._txtConto.Location = New System.Drawing.Point(439, 135)
        Me._txtConto.MaxLength = 20
        Me._txtConto.Multiline = True
        Me._txtConto.Name = "_txtConto"
        Me._txtConto.ReadOnly = True
        Me._txtConto.Size = New System.Drawing.Size(70, 24)
        Me._txtConto.TabIndex = 4
        Me._txtConto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_picTurno
        '
        Me._picTurno.BackgroundImage = CType(resources.GetObject("_picTurno.BackgroundImage"), System.Drawing.Image)
        Me._picTurno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picTurno.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picTurno.Location = New System.Drawing.Point(277, 135)
        Me._picTurno.Name = "_picTurno"
        Me._picTurno.Size = New System.Drawing.Size(24, 24)
        Me._picTurno.TabIndex = 122
        Me._picTurno.TabStop = False
        '
        '_picOperatore
        '
        Me._picOperatore.BackgroundImage = CType(resources.GetObject("_picOperatore.BackgroundImage"), System.Drawing.Image)
        Me._picOperatore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picOperatore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picOperatore.Location = New System.Drawing.Point(74, 135)
        Me._picOperatore.Name = "_picOperatore"
        Me._picOperatore.Size = New System.Drawing.Size(24, 24)
        Me._picOperatore.TabIndex = 121
        Me._picOperatore.TabStop = False
        '
        '_picArticolo_OFF
        '
        Me._picArticolo_OFF.BackgroundImage = CType(resources.GetObject("_picArticolo_OFF.BackgroundImage"), System.Drawing.Image)
        Me._picArticolo_OFF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picArticolo_OFF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picArticolo_OFF.Location = New System.Drawing.Point(277, 109)
        Me._picArticolo_OFF.Name = "_picArticolo_OFF"
        Me._picArticolo_OFF.Size = New System.Drawing.Size(24, 24)
        Me._picArticolo_OFF.TabIndex = 120
        Me._picArticolo_OFF.TabStop = False
        '
        '_picCliente_OFF
        '
        Me._picCliente_OFF.BackgroundImage = CType(resources.GetObject("_picCliente_OFF.BackgroundImage"), System.Drawing.Image)
        Me._picCliente_OFF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picCliente_OFF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picCliente_OFF.Location = New System.Drawing.Point(74, 109)
        Me._picCliente_OFF.Name = "_picCliente_OFF"
        Me._picCliente_OFF.Size = New System.Drawing.Size(24, 24)
        Me._picCliente_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picCliente_OFF.TabIndex = 119
        Me._picCliente_OFF.TabStop = False
        '
        '_timerDisplay
        '
        Me._timerDisplay.Interval = 4000
        '
        '_timerSubtotaleDisplay
        '
        Me._timerSubtotaleDisplay.Interval = 300
        '
        '_picCliente_ON
        '
        Me._picCliente_ON.BackgroundImage = CType(resources.GetObject("_picCliente_ON.BackgroundImage"), System.Drawing.Image)
        Me._picCliente_ON.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picCliente_ON.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picCliente_ON.Location = New System.Drawing.Point(74, 109)
        Me._picCliente_ON.Name = "_picCliente_ON"
        Me._picCliente_ON.Size = New System.Drawing.Size(24, 24)
        Me._picCliente_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picCliente_ON.TabIndex = 1103
        Me._picCliente_ON.TabStop = False
        Me._picCliente_ON.Visible = False
        '
        '_picArticolo_ON
        '
        Me._picArticolo_ON.BackgroundImage = CType(resources.GetObject("_picArticolo_ON.BackgroundImage"), System.Drawing.Image)
        Me._picArticolo_ON.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picArticolo_ON.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picArticolo_ON.Location = New System.Drawing.Point(277, 109)
        Me._picArticolo_ON.Name = "_picArticolo_ON"
        Me._picArticolo_ON.Size = New System.Drawing.Size(24, 24)
        Me._picArticolo_ON.TabIndex = 1104
        Me._picArticolo_ON.TabStop = False
        Me._picArticolo_ON.Visible = False
        '
        '_gridDataNEW
        '
        Me._gridDataNEW.AllowUserToAddRows = False
        Me._gridDataNEW.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Red
        Me._gridDataNEW.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._gridDataNEW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me._gridDataNEW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._gridDataNEW.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridDataNEW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._gridDataNEW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._gridDataNEW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.U, Me.U1, Me.U2, Me.U3, Me.U4, Me.Column3, Me.DESCRIZIONE2, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.RICHIEDIQUANTITA, Me.STATOCOMANDA})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._gridDataNEW.DefaultCellStyle = DataGridViewCellStyle11
        Me._gridDataNEW.GridColor = System.Drawing.Color.Gray
        Me._gridDataNEW.Location = New System.Drawing.Point(2, 202)
        Me._gridDataNEW.MultiSelect = False
        Me._gridDataNEW.Name = "_gridDataNEW"
        Me._gridDataNEW.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridDataNEW.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me._gridDataNEW.RowHeadersVisible = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Red
        Me._gridDataNEW.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me._gridDataNEW.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._gridDataNEW.Size = New System.Drawing.Size(507, 265)
        Me._gridDataNEW.TabIndex = 1105
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.DataPropertyName = "CODARTICOLO"
        Me.Column1.HeaderText = "CODICE"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Visible = False
        Me.Column1.Width = 5
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column2.DataPropertyName = "GIACENZA"
        Me.Column2.HeaderText = "GIAC."
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'U
        '
        Me.U.DataPropertyName = "USCITA"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.U.DefaultCellStyle = DataGridViewCellStyle7
        Me.U.HeaderText = "U"
        Me.U.Name = "U"
        Me.U.ReadOnly = True
        Me.U.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.U.Width = 40
        '
        'U1
        '
        Me.U1.DataPropertyName = "U1"
        Me.U1.HeaderText = "U1"
        Me.U1.Name = "U1"
        Me.U1.ReadOnly = True
        Me.U1.Text = "1"
        Me.U1.Visible = False
        Me.U1.Width = 50
        '
        'U2
        '
        Me.U2.DataPropertyName = "U2"
        Me.U2.HeaderText = "U2"
        Me.U2.Name = "U2"
        Me.U2.ReadOnly = True
        Me.U2.Text = "2"
        Me.U2.Visible = False
        Me.U2.Width = 50
        '
        'U3
        '
        Me.U3.DataPropertyName = "U3"
        Me.U3.HeaderText = "U3"
        Me.U3.Name = "U3"
        Me.U3.ReadOnly = True
        Me.U3.Text = "3"
        Me.U3.Visible = False
        Me.U3.Width = 50
        '
        'U4
        '
        Me.U4.DataPropertyName = "U4"
        Me.U4.HeaderText = "U4"
        Me.U4.Name = "U4"
        Me.U4.ReadOnly = True
        Me.U4.Text = "4"
        Me.U4.Visible = False
        Me.U4.Width = 50
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column3.DataPropertyName = "DESCRIZIONE"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column3.HeaderText = "DESCRIZIONE"
        Me.Column3.MinimumWidth = 185
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Visible = False
        '
        'DESCRIZIONE2
        '
        Me.DESCRIZIONE2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DESCRIZIONE2.DataPropertyName = "DESCRIZIONE2"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DESCRIZIONE2.DefaultCellStyle = DataGridViewCellStyle10
        Me.DESCRIZIONE2.HeaderText = "DESCRIZIONE"
        Me.DESCRIZIONE2.MinimumWidth = 185
        Me.DESCRIZIONE2.Name = "DESCRIZIONE2"
        Me.DESCRIZIONE2.ReadOnly = True
        Me.DESCRIZIONE2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DESCRIZIONE2.Width = 185
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.DataPropertyName = "CONFEZIONE"
        Me.Column4.HeaderText = "CONF."
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Visible = False
        Me.Column4.Width = 5
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column5.DataPropertyName = "QUANTITA"
        Me.Column5.HeaderText = "QTA."
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column6.DataPropertyName = "EURO"
        Me.Column6.HeaderText = "PRZ."
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 50
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column7.DataPropertyName = "RIGO"
        Me.Column7.HeaderText = "TOTRIGA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 75
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column8.DataPropertyName = "VAR"
        Me.Column8.HeaderText = "VAR."
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 56
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column9.DataPropertyName = "ISRALRETOR"
        Me.Column9.HeaderText = "ISRALRETOR"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Visible = False
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "IDRIGA"
        Me.Column10.HeaderText = "IDRIGA"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Visible = False
        Me.Column10.Width = 5
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "CODLISTINO"
        Me.Column11.HeaderText = "CODLISTINO"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Visible = False
        Me.Column11.Width = 5
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "RIGO"
        Me.Column12.HeaderText = "RIGO"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Visible = False
        Me.Column12.Width = 5
        '
        'RICHIEDIQUANTITA
        '
        Me.RICHIEDIQUANTITA.DataPropertyName = "RICHIEDIQUANTITA"
        Me.RICHIEDIQUANTITA.HeaderText = "A PESO"
        Me.RICHIEDIQUANTITA.Name = "RICHIEDIQUANTITA"
        Me.RICHIEDIQUANTITA.ReadOnly = True
        Me.RICHIEDIQUANTITA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RICHIEDIQUANTITA.Visible = False
        '
        'STATOCOMANDA
        '
        Me.STATOCOMANDA.DataPropertyName = "STATOCOMANDA"
        Me.STATOCOMANDA.HeaderText = "STATOCOMANDA"
        Me.STATOCOMANDA.Name = "STATOCOMANDA"
        Me.STATOCOMANDA.ReadOnly = True
        Me.STATOCOMANDA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.STATOCOMANDA.Visible = False
        '
        '_timerAggiorna
        '
        Me._timerAggiorna.Interval = 1000
        '
        '_timerAsporto
        '
        Me._timerAsporto.Interval = 60000
        '
        '_lblspiaStatoComande
        '
        Me._lblspiaStatoComande.BackColor = System.Drawing.Color.DarkGray
        Me._lblspiaStatoComande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblspiaStatoComande.Location = New System.Drawing.Point(221, 196)
        Me._lblspiaStatoComande.Name = "_lblspiaStatoComande"
        Me._lblspiaStatoComande.Size = New System.Drawing.Size(70, 7)
        Me._lblspiaStatoComande.TabIndex = 1107
        '
        '_timerSpiaStatoComande
        '
        Me._timerSpiaStatoComande.Enabled = True
        Me._timerSpiaStatoComande.Interval = 400
        '
        '_timerSubtotaleDisplayPostArticolo
        '
        Me._timerSubtotaleDisplayPostArticolo.Interval = 1500
        '
        '_lblAcconto
        '
        Me._lblAcconto.BackColor = System.Drawing.Color.Yellow
        Me._lblAcconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAcconto.ForeColor = System.Drawing.Color.Black
        Me._lblAcconto.Location = New System.Drawing.Point(126, 62)
        Me._lblAcconto.Name = "_lblAcconto"
        Me._lblAcconto.Size = New System.Drawing.Size(300, 18)
        Me._lblAcconto.TabIndex = 1108
        Me._lblAcconto.Text = "ACCONTO VERSATO DI EURO 0"
        Me._lblAcconto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblAcconto.Visible = False
        '
        '_TimerTurni
        '
        Me._TimerTurni.Interval = 1000
        '
        '_lblProssimaUscita
        '
        Me._lblProssimaUscita.BackColor = System.Drawing.Color.WhiteSmoke
        Me._lblProssimaUscita.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblProssimaUscita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProssimaUscita.ForeColor = System.Drawing.Color.Black
        Me._lblProssimaUscita.Location = New System.Drawing.Point(265, 403)
        Me._lblProssimaUscita.Name = "_lblProssimaUscita"
        Me._lblProssimaUscita.Size = New System.Drawing.Size(221, 31)
        Me._lblProssimaUscita.TabIndex = 1109
        Me._lblProssimaUscita.Text = "  Prox. Uscita"
        Me._lblProssimaUscita.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblUscita1
        '
        Me._lblUscita1.BackColor = System.Drawing.Color.Lime
        Me._lblUscita1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUscita1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUscita1.ForeColor = System.Drawing.Color.Black
        Me._lblUscita1.Location = New System.Drawing.Point(366, 407)
        Me._lblUscita1.Name = "_lblUscita1"
        Me._lblUscita1.Size = New System.Drawing.Size(24, 24)
        Me._lblUscita1.TabIndex = 1110
        Me._lblUscita1.Text = "1"
        Me._lblUscita1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblUscita2
        '
        Me._lblUscita2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblUscita2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUscita2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUscita2.Location = New System.Drawing.Point(396, 407)
        Me._lblUscita2.Name = "_lblUscita2"
        Me._lblUscita2.Size = New System.Drawing.Size(24, 24)
        Me._lblUscita2.TabIndex = 1111
        Me._lblUscita2.Text = "2"
        Me._lblUscita2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblUscita3
        '
        Me._lblUscita3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUscita3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUscita3.Location = New System.Drawing.Point(426, 407)
        Me._lblUscita3.Name = "_lblUscita3"
        Me._lblUscita3.Size = New System.Drawing.Size(24, 24)
        Me._lblUscita3.TabIndex = 1112
        Me._lblUscita3.Text = "3"
        Me._lblUscita3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblUscita4
        '
        Me._lblUscita4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUscita4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUscita4.Location = New System.Drawing.Point(456, 407)
        Me._lblUscita4.Name = "_lblUscita4"
        Me._lblUscita4.Size = New System.Drawing.Size(24, 24)
        Me._lblUscita4.TabIndex = 1113
        Me._lblUscita4.Text = "4"
        Me._lblUscita4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblRestRestTicket
        '
        Me._lblRestRestTicket.BackColor = System.Drawing.Color.Blue
        Me._lblRestRestTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRestRestTicket.ForeColor = System.Drawing.Color.White
        Me._lblRestRestTicket.Location = New System.Drawing.Point(126, 62)
        Me._lblRestRestTicket.Name = "_lblRestRestTicket"
        Me._lblRestRestTicket.Size = New System.Drawing.Size(143, 18)
        Me._lblRestRestTicket.TabIndex = 1114
        Me._lblRestRestTicket.Text = "REST TICKET"
        Me._lblRestRestTicket.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblRestRestTicket.Visible = False
        '
        '_timerSafePay
        '
        Me._timerSafePay.Interval = 2000
        '
        '_lblScontoSuTOT
        '
        Me._lblScontoSuTOT.BackColor = System.Drawing.Color.Blue
        Me._lblScontoSuTOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScontoSuTOT.ForeColor = System.Drawing.Color.White
        Me._lblScontoSuTOT.Location = New System.Drawing.Point(126, 62)
        Me._lblScontoSuTOT.Name = "_lblScontoSuTOT"
        Me._lblScontoSuTOT.Size = New System.Drawing.Size(300, 18)
        Me._lblScontoSuTOT.TabIndex = 1115
        Me._lblScontoSuTOT.Text = "SCONTO SU TOTALE"
        Me._lblScontoSuTOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._lblScontoSuTOT.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODARTICOLO"
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODICE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 5
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "GIACENZA"
        Me.DataGridViewTextBoxColumn2.HeaderText = "GIAC."
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "USCITA"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn3.HeaderText = "U"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 40
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DESCRIZIONE"
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn4.HeaderText = "DESCRIZIONE"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 185
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "DESCRIZIONE2"
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn5.HeaderText = "DESCRIZIONE"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 185
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CONFEZIONE"
        Me.DataGridViewTextBoxColumn6.HeaderText = "CONF."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 5
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "QUANTITA"
        Me.DataGridViewTextBoxColumn7.HeaderText = "QTA."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "EURO"
        Me.DataGridViewTextBoxColumn8.HeaderText = "PRZ."
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "RIGO"
        Me.DataGridViewTextBoxColumn9.HeaderText = "TOTRIGA"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 75
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "VAR"
        Me.DataGridViewTextBoxColumn10.HeaderText = "VAR."
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 56
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ISRALRETOR"
        Me.DataGridViewTextBoxColumn11.HeaderText = "ISRALRETOR"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "IDRIGA"
        Me.DataGridViewTextBoxColumn12.HeaderText = "IDRIGA"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 5
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "CODLISTINO"
        Me.DataGridViewTextBoxColumn13.HeaderText = "CODLISTINO"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 5
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "RIGO"
        Me.DataGridViewTextBoxColumn14.HeaderText = "RIGO"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 5
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "RICHIEDIQUANTITA"
        Me.DataGridViewTextBoxColumn15.HeaderText = "A PESO"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "STATOCOMANDA"
        Me.DataGridViewTextBoxColumn16.HeaderText = "STATOCOMANDA"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        '_btnPULS_OK
        '
        Me._btnPULS_OK.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_OK.BackgroundImage = CType(resources.GetObject("_btnPULS_OK.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_OK.CODE = ""
        Me._btnPULS_OK.DisableImage = CType(resources.GetObject("_btnPULS_OK.DisableImage"), System.Drawing.Image)
        Me._btnPULS_OK.Location = New System.Drawing.Point(445, 471)
        Me._btnPULS_OK.MouseClickImage = CType(resources.GetObject("_btnPULS_OK.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_OK.MouseHoverImage = CType(resources.GetObject("_btnPULS_OK.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_OK.Name = "_btnPULS_OK"
        Me._btnPULS_OK.Size = New System.Drawing.Size(64, 105)
        Me._btnPULS_OK.TabIndex = 1102
        Me._btnPULS_OK.TabStop = False
        '
        '_btnPULS_Virgola
        '
        Me._btnPULS_Virgola.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_Virgola.BackgroundImage = CType(resources.GetObject("_btnPULS_Virgola.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_Virgola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_Virgola.CODE = ""
        Me._btnPULS_Virgola.DisableImage = CType(resources.GetObject("_btnPULS_Virgola.DisableImage"), System.Drawing.Image)
        Me._btnPULS_Virgola.Location = New System.Drawing.Point(391, 525)
        Me._btnPULS_Virgola.MouseClickImage = CType(resources.GetObject("_btnPULS_Virgola.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_Virgola.MouseHoverImage = CType(resources.GetObject("_btnPULS_Virgola.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_Virgola.Name = "_btnPULS_Virgola"
        Me._btnPULS_Virgola.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_Virgola.TabIndex = 1101
        Me._btnPULS_Virgola.TabStop = False
        '
        '_btnPULS_C
        '
        Me._btnPULS_C.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_C.BackgroundImage = CType(resources.GetObject("_btnPULS_C.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_C.CODE = ""
        Me._btnPULS_C.DisableImage = CType(resources.GetObject("_btnPULS_C.DisableImage"), System.Drawing.Image)
        Me._btnPULS_C.Location = New System.Drawing.Point(391, 471)
        Me._btnPULS_C.MouseClickImage = CType(resources.GetObject("_btnPULS_C.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_C.MouseHoverImage = CType(resources.GetObject("_btnPULS_C.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_C.Name = "_btnPULS_C"
        Me._btnPULS_C.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_C.TabIndex = 1100
        Me._btnPULS_C.TabStop = False
        '
        '_btnPULS_0
        '
        Me._btnPULS_0.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_0.BackgroundImage = CType(resources.GetObject("_btnPULS_0.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_0.CODE = ""
        Me._btnPULS_0.DisableImage = CType(resources.GetObject("_btnPULS_0.DisableImage"), System.Drawing.Image)
        Me._btnPULS_0.Location = New System.Drawing.Point(337, 525)
        Me._btnPULS_0.MouseClickImage = CType(resources.GetObject("_btnPULS_0.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_0.MouseHoverImage = CType(resources.GetObject("_btnPULS_0.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_0.Name = "_btnPULS_0"
        Me._btnPULS_0.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_0.TabIndex = 1099
        Me._btnPULS_0.TabStop = False
        '
        '_btnPULS_5
        '
        Me._btnPULS_5.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_5.BackgroundImage = CType(resources.GetObject("_btnPULS_5.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_5.CODE = ""
        Me._btnPULS_5.DisableImage = CType(resources.GetObject("_btnPULS_5.DisableImage"), System.Drawing.Image)
        Me._btnPULS_5.Location = New System.Drawing.Point(337, 471)
        Me._btnPULS_5.MouseClickImage = CType(resources.GetObject("_btnPULS_5.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_5.MouseHoverImage = CType(resources.GetObject("_btnPULS_5.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_5.Name = "_btnPULS_5"
        Me._btnPULS_5.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_5.TabIndex = 1098
        Me._btnPULS_5.TabStop = False
        '
        '_btnPULS_9
        '
        Me._btnPULS_9.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_9.BackgroundImage = CType(resources.GetObject("_btnPULS_9.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_9.CODE = ""
        Me._btnPULS_9.DisableImage = CType(resources.GetObject("_btnPULS_9.DisableImage"), System.Drawing.Image)
        Me._btnPULS_9.Location = New System.Drawing.Point(283, 525)
        Me._btnPULS_9.MouseClickImage = CType(resources.GetObject("_btnPULS_9.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_9.MouseHoverImage = CType(resources.GetObject("_btnPULS_9.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_9.Name = "_btnPULS_9"
        Me._btnPULS_9.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_9.TabIndex = 1097
        Me._btnPULS_9.TabStop = False
        '
        '_btnPULS_4
        '
        Me._btnPULS_4.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_4.BackgroundImage = CType(resources.GetObject("_btnPULS_4.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_4.CODE = ""
        Me._btnPULS_4.DisableImage = CType(resources.GetObject("_btnPULS_4.DisableImage"), System.Drawing.Image)
        Me._btnPULS_4.Location = New System.Drawing.Point(283, 471)
        Me._btnPULS_4.MouseClickImage = CType(resources.GetObject("_btnPULS_4.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_4.MouseHoverImage = CType(resources.GetObject("_btnPULS_4.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_4.Name = "_btnPULS_4"
        Me._btnPULS_4.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_4.TabIndex = 1096
        Me._btnPULS_4.TabStop = False
        '
        '_btnPULS_8
        '
        Me._btnPULS_8.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_8.BackgroundImage = CType(resources.GetObject("_btnPULS_8.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_8.CODE = ""
        Me._btnPULS_8.DisableImage = CType(resources.GetObject("_btnPULS_8.DisableImage"), System.Drawing.Image)
        Me._btnPULS_8.Location = New System.Drawing.Point(229, 525)
        Me._btnPULS_8.MouseClickImage = CType(resources.GetObject("_btnPULS_8.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_8.MouseHoverImage = CType(resources.GetObject("_btnPULS_8.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_8.Name = "_btnPULS_8"
        Me._btnPULS_8.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_8.TabIndex = 1095
        Me._btnPULS_8.TabStop = False
        '
        '_btnPULS_3
        '
        Me._btnPULS_3.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_3.BackgroundImage = CType(resources.GetObject("_btnPULS_3.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_3.CODE = ""
        Me._btnPULS_3.DisableImage = CType(resources.GetObject("_btnPULS_3.DisableImage"), System.Drawing.Image)
        Me._btnPULS_3.Location = New System.Drawing.Point(229, 471)
        Me._btnPULS_3.MouseClickImage = CType(resources.GetObject("_btnPULS_3.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_3.MouseHoverImage = CType(resources.GetObject("_btnPULS_3.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_3.Name = "_btnPULS_3"
        Me._btnPULS_3.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_3.TabIndex = 1094
        Me._btnPULS_3.TabStop = False
        '
        '_btnPULS_7
        '
        Me._btnPULS_7.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_7.BackgroundImage = CType(resources.GetObject("_btnPULS_7.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_7.CODE = ""
        Me._btnPULS_7.DisableImage = CType(resources.GetObject("_btnPULS_7.DisableImage"), System.Drawing.Image)
        Me._btnPULS_7.Location = New System.Drawing.Point(175, 525)
        Me._btnPULS_7.MouseClickImage = CType(resources.GetObject("_btnPULS_7.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_7.MouseHoverImage = CType(resources.GetObject("_btnPULS_7.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_7.Name = "_btnPULS_7"
        Me._btnPULS_7.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_7.TabIndex = 1093
        Me._btnPULS_7.TabStop = False
        '
        '_btnPULS_2
        '
        Me._btnPULS_2.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_2.BackgroundImage = CType(resources.GetObject("_btnPULS_2.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_2.CODE = ""
        Me._btnPULS_2.DisableImage = CType(resources.GetObject("_btnPULS_2.DisableImage"), System.Drawing.Image)
        Me._btnPULS_2.Location = New System.Drawing.Point(175, 471)
        Me._btnPULS_2.MouseClickImage = CType(resources.GetObject("_btnPULS_2.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_2.MouseHoverImage = CType(resources.GetObject("_btnPULS_2.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_2.Name = "_btnPULS_2"
        Me._btnPULS_2.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_2.TabIndex = 1092
        Me._btnPULS_2.TabStop = False
        '
        '_btnPULS_6
        '
        Me._btnPULS_6.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_6.BackgroundImage = CType(resources.GetObject("_btnPULS_6.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_6.CODE = ""
        Me._btnPULS_6.DisableImage = CType(resources.GetObject("_btnPULS_6.DisableImage"), System.Drawing.Image)
        Me._btnPULS_6.Location = New System.Drawing.Point(121, 525)
        Me._btnPULS_6.MouseClickImage = CType(resources.GetObject("_btnPULS_6.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_6.MouseHoverImage = CType(resources.GetObject("_btnPULS_6.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_6.Name = "_btnPULS_6"
        Me._btnPULS_6.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_6.TabIndex = 1091
        Me._btnPULS_6.TabStop = False
        '
        '_btnPULS_1
        '
        Me._btnPULS_1.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_1.BackgroundImage = CType(resources.GetObject("_btnPULS_1.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_1.CODE = ""
        Me._btnPULS_1.DisableImage = CType(resources.GetObject("_btnPULS_1.DisableImage"), System.Drawing.Image)
        Me._btnPULS_1.Location = New System.Drawing.Point(121, 471)
        Me._btnPULS_1.MouseClickImage = CType(resources.GetObject("_btnPULS_1.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_1.MouseHoverImage = CType(resources.GetObject("_btnPULS_1.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_1.Name = "_btnPULS_1"
        Me._btnPULS_1.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_1.TabIndex = 1090
        Me._btnPULS_1.TabStop = False
        '
        '_btnPULS_FN02
        '
        Me._btnPULS_FN02.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_FN02.BackgroundImage = CType(resources.GetObject("_btnPULS_FN02.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_FN02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_FN02.CODE = ""
        Me._btnPULS_FN02.DisableImage = CType(resources.GetObject("_btnPULS_FN02.DisableImage"), System.Drawing.Image)
        Me._btnPULS_FN02.Location = New System.Drawing.Point(67, 525)
        Me._btnPULS_FN02.MouseClickImage = CType(resources.GetObject("_btnPULS_FN02.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_FN02.MouseHoverImage = CType(resources.GetObject("_btnPULS_FN02.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_FN02.Name = "_btnPULS_FN02"
        Me._btnPULS_FN02.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_FN02.TabIndex = 1089
        Me._btnPULS_FN02.TabStop = False
        '
        '_btnPULS_FN01
        '
        Me._btnPULS_FN01.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_FN01.BackgroundImage = CType(resources.GetObject("_btnPULS_FN01.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_FN01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_FN01.CODE = ""
        Me._btnPULS_FN01.DisableImage = CType(resources.GetObject("_btnPULS_FN01.DisableImage"), System.Drawing.Image)
        Me._btnPULS_FN01.Location = New System.Drawing.Point(67, 471)
        Me._btnPULS_FN01.MouseClickImage = CType(resources.GetObject("_btnPULS_FN01.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_FN01.MouseHoverImage = CType(resources.GetObject("_btnPULS_FN01.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_FN01.Name = "_btnPULS_FN01"
        Me._btnPULS_FN01.Size = New System.Drawing.Size(52, 52)
        Me._btnPULS_FN01.TabIndex = 1088
        Me._btnPULS_FN01.TabStop = False
        '
        '_btnPULS_BuoniPasto
        '
        Me._btnPULS_BuoniPasto.BackColor = System.Drawing.Color.Transparent
        Me._btnPULS_BuoniPasto.BackgroundImage = CType(resources.GetObject("_btnPULS_BuoniPasto.BackgroundImage"), System.Drawing.Image)
        Me._btnPULS_BuoniPasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnPULS_BuoniPasto.CODE = ""
        Me._btnPULS_BuoniPasto.DisableImage = CType(resources.GetObject("_btnPULS_BuoniPasto.DisableImage"), System.Drawing.Image)
        Me._btnPULS_BuoniPasto.Location = New System.Drawing.Point(1, 471)
        Me._btnPULS_BuoniPasto.MouseClickImage = CType(resources.GetObject("_btnPULS_BuoniPasto.MouseClickImage"), System.Drawing.Image)
        Me._btnPULS_BuoniPasto.MouseHoverImage = CType(resources.GetObject("_btnPULS_BuoniPasto.MouseHoverImage"), System.Drawing.Image)
        Me._btnPULS_BuoniPasto.Name = "_btnPULS_BuoniPasto"
        Me._btnPULS_BuoniPasto.Size = New System.Drawing.Size(64, 105)
        Me._btnPULS_BuoniPasto.TabIndex = 1087
        Me._btnPULS_BuoniPasto.TabStop = False
        '
        '_rdbConto01
        '
        Me._rdbConto01.A0_BackImage = CType(resources.GetObject("_rdbConto01.A0_BackImage"), System.Drawing.Image)
        Me._rdbConto01.A1_BackImageCHECKED = CType(resources.GetObject("_rdbConto01.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbConto01.A2_MouseHoverImage = CType(resources.GetObject("_rdbConto01.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbConto01.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbConto01.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbConto01.A4_MouseClickImage = CType(resources.GetObject("_rdbConto01.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbConto01.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbConto01.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbConto01.A6_DisableImage = CType(resources.GetObject("_rdbConto01.A6_DisableImage"), System.Drawing.Image)
        Me._rdbConto01.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbConto01.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbConto01.A8_TESTO = ""
        Me._rdbConto01.A9_TESTOCHECKED = ""
        Me._rdbConto01.BackgroundImage = CType(resources.GetObject("_rdbConto01.BackgroundImage"), System.Drawing.Image)
        Me._rdbConto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbConto01.Checked = True
        Me._rdbConto01.CODE = ""
        Me._rdbConto01.Location = New System.Drawing.Point(1, 166)
        Me._rdbConto01.LONGCLICK = 1000
        Me._rdbConto01.Name = "_rdbConto01"
        Me._rdbConto01.SHIFTMODE = 0
        Me._rdbConto01.Size = New System.Drawing.Size(70, 30)
        Me._rdbConto01.T1_FONT = New System.Drawing.Font("Arial", 14.0!)
        Me._rdbConto01.T2_FONTAUTOSIZE = True
        Me._rdbConto01.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbConto01.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbConto01.T5_BORDOTESTO = True
        Me._rdbConto01.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbConto01.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbConto01.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._rdbConto01.TabIndex = 1064
        Me._rdbConto01.TabStop = False
        '
        '_btnChiudiConto
        '
        Me._btnChiudiConto.BackColor = System.Drawing.Color.Transparent
        Me._btnChiudiConto.BackgroundImage = CType(resources.GetObject("_btnChiudiConto.BackgroundImage"), System.Drawing.Image)
        Me._btnChiudiConto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnChiudiConto.CODE = ""
        Me._btnChiudiConto.DisableImage = CType(resources.GetObject("_btnChiudiConto.DisableImage"), System.Drawing.Image)
        Me._btnChiudiConto.Location = New System.Drawing.Point(439, 2)
        Me._btnChiudiConto.MouseClickImage = CType(resources.GetObject("_btnChiudiConto.MouseClickImage"), System.Drawing.Image)
        Me._btnChiudiConto.MouseHoverImage = CType(resources.GetObject("_btnChiudiConto.MouseHoverImage"), System.Drawing.Image)
        Me._btnChiudiConto.Name = "_btnChiudiConto"
        Me._btnChiudiConto.Size = New System.Drawing.Size(70, 78)
        Me._btnChiudiConto.TabIndex = 1063
        Me._btnChiudiConto.TabStop = False
        '
        '_rdbListino05
        '
        Me._rdbListino05.A0_BackImage = CType(resources.GetObject("_rdbListino05.A0_BackImage"), System.Drawing.Image)
        Me._rdbListino05.A1_BackImageCHECKED = CType(resources.GetObject("_rdbListino05.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbListino05.A2_MouseHoverImage = CType(resources.GetObject("_rdbListino05.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbListino05.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbListino05.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbListino05.A4_MouseClickImage = CType(resources.GetObject("_rdbListino05.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbListino05.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbListino05.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbListino05.A6_DisableImage = CType(resources.GetObject("_rdbListino05.A6_DisableImage"), System.Drawing.Image)
        Me._rdbListino05.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbListino05.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbListino05.BackgroundImage = CType(resources.GetObject("_rdbListino05.BackgroundImage"), System.Drawing.Image)
        Me._rdbListino05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbListino05.Checked = False
        Me._rdbListino05.CODE = ""
        Me._rdbListino05.Location = New System.Drawing.Point(1, 130)
        Me._rdbListino05.Name = "_rdbListino05"
        Me._rdbListino05.SHIFTMODE = 0
        Me._rdbListino05.Size = New System.Drawing.Size(70, 30)
        Me._rdbListino05.TabIndex = 133
        Me._rdbListino05.TabStop = False
        '
        '_rdbListino04
        '
        Me._rdbListino04.A0_BackImage = CType(resources.GetObject("_rdbListino04.A0_BackImage"), System.Drawing.Image)
        Me._rdbListino04.A1_BackImageCHECKED = CType(resources.GetObject("_rdbListino04.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbListino04.A2_MouseHoverImage = CType(resources.GetObject("_rdbListino04.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbListino04.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbListino04.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbListino04.A4_MouseClickImage = CType(resources.GetObject("_rdbListino04.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbListino04.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbListino04.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbListino04.A6_DisableImage = CType(resources.GetObject("_rdbListino04.A6_DisableImage"), System.Drawing.Image)
        Me._rdbListino04.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbListino04.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbListino04.BackgroundImage = CType(resources.GetObject("_rdbListino04.BackgroundImage"), System.Drawing.Image)
        Me._rdbListino04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbListino04.Checked = False
        Me._rdbListino04.CODE = ""
        Me._rdbListino04.Location = New System.Drawing.Point(1, 98)
        Me._rdbListino04.Name = "_rdbListino04"
        Me._rdbListino04.SHIFTMODE = 0
        Me._rdbListino04.Size = New System.Drawing.Size(70, 30)
        Me._rdbListino04.TabIndex = 132
        Me._rdbListino04.TabStop = False
        '
        '_rdbListino03
        '
        Me._rdbListino03.A0_BackImage = CType(resources.GetObject("_rdbListino03.A0_BackImage"), System.Drawing.Image)
        Me._rdbListino03.A1_BackImageCHECKED = CType(resources.GetObject("_rdbListino03.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbListino03.A2_MouseHoverImage = CType(resources.GetObject("_rdbListino03.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbListino03.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbListino03.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbListino03.A4_MouseClickImage = CType(resources.GetObject("_rdbListino03.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbListino03.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbListino03.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbListino03.A6_DisableImage = CType(resources.GetObject("_rdbListino03.A6_DisableImage"), System.Drawing.Image)
        Me._rdbListino03.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbListino03.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbListino03.BackgroundImage = CType(resources.GetObject("_rdbListino03.BackgroundImage"), System.Drawing.Image)
        Me._rdbListino03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbListino03.Checked = False
        Me._rdbListino03.CODE = ""
        Me._rdbListino03.Location = New System.Drawing.Point(1, 66)
        Me._rdbListino03.Name = "_rdbListino03"
        Me._rdbListino03.SHIFTMODE = 0
        Me._rdbListino03.Size = New System.Drawing.Size(70, 30)
        Me._rdbListino03.TabIndex = 131
        Me._rdbListino03.TabStop = False
        '
        '_rdbListino02
        '
        Me._rdbListino02.A0_BackImage = CType(resources.GetObject("_rdbListino02.A0_BackImage"), System.Drawing.Image)
        Me._rdbListino02.A1_BackImageCHECKED = CType(resources.GetObject("_rdbListino02.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbListino02.A2_MouseHoverImage = CType(resources.GetObject("_rdbListino02.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbListino02.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbListino02.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbListino02.A4_MouseClickImage = CType(resources.GetObject("_rdbListino02.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbListino02.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbListino02.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbListino02.A6_DisableImage = CType(resources.GetObject("_rdbListino02.A6_DisableImage"), System.Drawing.Image)
        Me._rdbListino02.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbListino02.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbListino02.BackgroundImage = CType(resources.GetObject("_rdbListino02.BackgroundImage"), System.Drawing.Image)
        Me._rdbListino02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbListino02.Checked = False
        Me._rdbListino02.CODE = ""
        Me._rdbListino02.Location = New System.Drawing.Point(1, 34)
        Me._rdbListino02.Name = "_rdbListino02"
        Me._rdbListino02.SHIFTMODE = 0
        Me._rdbListino02.Size = New System.Drawing.Size(70, 30)
        Me._rdbListino02.TabIndex = 130
        Me._rdbListino02.TabStop = False
        '
        '_rdbListino01
        '
        Me._rdbListino01.A0_BackImage = CType(resources.GetObject("_rdbListino01.A0_BackImage"), System.Drawing.Image)
        Me._rdbListino01.A1_BackImageCHECKED = CType(resources.GetObject("_rdbListino01.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbListino01.A2_MouseHoverImage = CType(resources.GetObject("_rdbListino01.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbListino01.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbListino01.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbListino01.A4_MouseClickImage = CType(resources.GetObject("_rdbListino01.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbListino01.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbListino01.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbListino01.A6_DisableImage = CType(resources.GetObject("_rdbListino01.A6_DisableImage"), System.Drawing.Image)
        Me._rdbListino01.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbListino01.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbListino01.BackgroundImage = CType(resources.GetObject("_rdbListino01.BackgroundImage"), System.Drawing.Image)
        Me._rdbListino01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbListino01.Checked = False
        Me._rdbListino01.CODE = ""
        Me._rdbListino01.Location = New System.Drawing.Point(1, 2)
        Me._rdbListino01.Name = "_rdbListino01"
        Me._rdbListino01.SHIFTMODE = 0
        Me._rdbListino01.Size = New System.Drawing.Size(70, 30)
        Me._rdbListino01.TabIndex = 129
        Me._rdbListino01.TabStop = False
        '
        '_rdbConto02
        '
        Me._rdbConto02.A0_BackImage = CType(resources.GetObject("_rdbConto02.A0_BackImage"), System.Drawing.Image)
        Me._rdbConto02.A1_BackImageCHECKED = CType(resources.GetObject("_rdbConto02.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbConto02.A2_MouseHoverImage = CType(resources.GetObject("_rdbConto02.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbConto02.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbConto02.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbConto02.A4_MouseClickImage = CType(resources.GetObject("_rdbConto02.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbConto02.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbConto02.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbConto02.A6_DisableImage = CType(resources.GetObject("_rdbConto02.A6_DisableImage"), System.Drawing.Image)
        Me._rdbConto02.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbConto02.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbConto02.A8_TESTO = ""
        Me._rdbConto02.A9_TESTOCHECKED = ""
        Me._rdbConto02.BackgroundImage = CType(resources.GetObject("_rdbConto02.BackgroundImage"), System.Drawing.Image)
        Me._rdbConto02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbConto02.Checked = False
        Me._rdbConto02.CODE = ""
        Me._rdbConto02.Location = New System.Drawing.Point(74, 166)
        Me._rdbConto02.LONGCLICK = 1000
        Me._rdbConto02.Name = "_rdbConto02"
        Me._rdbConto02.SHIFTMODE = 0
        Me._rdbConto02.Size = New System.Drawing.Size(70, 30)
        Me._rdbConto02.T1_FONT = New System.Drawing.Font("Arial", 14.0!)
        Me._rdbConto02.T2_FONTAUTOSIZE = True
        Me._rdbConto02.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbConto02.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbConto02.T5_BORDOTESTO = True
        Me._rdbConto02.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbConto02.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbConto02.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._rdbConto02.TabIndex = 1065
        Me._rdbConto02.TabStop = False
        '
        '_rdbContoXX
        '
        Me._rdbContoXX.A0_BackImage = CType(resources.GetObject("_rdbContoXX.A0_BackImage"), System.Drawing.Image)
        Me._rdbContoXX.A1_BackImageCHECKED = CType(resources.GetObject("_rdbContoXX.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._rdbContoXX.A2_MouseHoverImage = CType(resources.GetObject("_rdbContoXX.A2_MouseHoverImage"), System.Drawing.Image)
        Me._rdbContoXX.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_rdbContoXX.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._rdbContoXX.A4_MouseClickImage = CType(resources.GetObject("_rdbContoXX.A4_MouseClickImage"), System.Drawing.Image)
        Me._rdbContoXX.A5_MouseClickImageCHECKED = CType(resources.GetObject("_rdbContoXX.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._rdbContoXX.A6_DisableImage = CType(resources.GetObject("_rdbContoXX.A6_DisableImage"), System.Drawing.Image)
        Me._rdbContoXX.A7_DisableImageCHECKED = CType(resources.GetObject("_rdbContoXX.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._rdbContoXX.A8_TESTO = ""
        Me._rdbContoXX.A9_TESTOCHECKED = ""
        Me._rdbContoXX.BackgroundImage = CType(resources.GetObject("_rdbContoXX.BackgroundImage"), System.Drawing.Image)
        Me._rdbContoXX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._rdbContoXX.Checked = False
        Me._rdbContoXX.CODE = ""
        Me._rdbContoXX.Location = New System.Drawing.Point(147, 166)
        Me._rdbContoXX.LONGCLICK = 1000
        Me._rdbContoXX.Name = "_rdbContoXX"
        Me._rdbContoXX.SHIFTMODE = 0
        Me._rdbContoXX.Size = New System.Drawing.Size(70, 30)
        Me._rdbContoXX.T1_FONT = New System.Drawing.Font("Arial", 14.0!)
        Me._rdbContoXX.T2_FONTAUTOSIZE = True
        Me._rdbContoXX.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbContoXX.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbContoXX.T5_BORDOTESTO = True
        Me._rdbContoXX.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._rdbContoXX.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbContoXX.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._rdbContoXX.TabIndex = 1066
        Me._rdbContoXX.TabStop = False
        '
        '_btnStampaComande_Timer
        '
        Me._btnStampaComande_Timer.BackgroundImage = CType(resources.GetObject("_btnStampaComande_Timer.BackgroundImage"), System.Drawing.Image)
        Me._btnStampaComande_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnStampaComande_Timer.CODE = ""
        Me._btnStampaComande_Timer.DisableImage = Nothing
        Me._btnStampaComande_Timer.Location = New System.Drawing.Point(220, 166)
        Me._btnStampaComande_Timer.LONGCLICK = 1000
        Me._btnStampaComande_Timer.MouseClickImage = Nothing
        Me._btnStampaComande_Timer.MouseHoverImage = Nothing
        Me._btnStampaComande_Timer.Name = "_btnStampaComande_Timer"
        Me._btnStampaComande_Timer.Size = New System.Drawing.Size(70, 30)
        Me._btnStampaComande_Timer.TabIndex = 1106
        Me._btnStampaComande_Timer.TabStop = False
        '
        '_btnMaggiorazione
        '
        Me._btnMaggiorazione.BackColor = System.Drawing.Color.Transparent
        Me._btnMaggiorazione.BackgroundImage = CType(resources.GetObject("_btnMaggiorazione.BackgroundImage"), System.Drawing.Image)
        Me._btnMaggiorazione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnMaggiorazione.CODE = ""
        Me._btnMaggiorazione.DisableImage = CType(resources.GetObject("_btnMaggiorazione.DisableImage"), System.Drawing.Image)
        Me._btnMaggiorazione.Location = New System.Drawing.Point(293, 166)
        Me._btnMaggiorazione.MouseClickImage = CType(resources.GetObject("_btnMaggiorazione.MouseClickImage"), System.Drawing.Image)
        Me._btnMaggiorazione.MouseHoverImage = CType(resources.GetObject("_btnMaggiorazione.MouseHoverImage"), System.Drawing.Image)
        Me._btnMaggiorazione.Name = "_btnMaggiorazione"
        Me._btnMaggiorazione.Size = New System.Drawing.Size(70, 30)
        Me._btnMaggiorazione.TabIndex = 1069
        Me._btnMaggiorazione.TabStop = False
        '
        '_btnSconto
        '
        Me._btnSconto.BackColor = System.Drawing.Color.Transparent
        Me._btnSconto.BackgroundImage = CType(resources.GetObject("_btnSconto.BackgroundImage"), System.Drawing.Image)
        Me._btnSconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnSconto.CODE = ""
        Me._btnSconto.DisableImage = CType(resources.GetObject("_btnSconto.DisableImage"), System.Drawing.Image)
        Me._btnSconto.Location = New System.Drawing.Point(366, 166)
        Me._btnSconto.MouseClickImage = CType(resources.GetObject("_btnSconto.MouseClickImage"), System.Drawing.Image)
        Me._btnSconto.MouseHoverImage = CType(resources.GetObject("_btnSconto.MouseHoverImage"), System.Drawing.Image)
        Me._btnSconto.Name = "_btnSconto"
        Me._btnSconto.Size = New System.Drawing.Size(70, 30)
        Me._btnSconto.TabIndex = 1068
        Me._btnSconto.TabStop = False
        '
        '_chkEmettiDocumento
        '
        Me._chkEmettiDocumento.A0_BackImage = CType(resources.GetObject("_chkEmettiDocumento.A0_BackImage"), System.Drawing.Image)
        Me._chkEmettiDocumento.A1_BackImageCHECKED = CType(resources.GetObject("_chkEmettiDocumento.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._chkEmettiDocumento.A2_MouseHoverImage = CType(resources.GetObject("_chkEmettiDocumento.A2_MouseHoverImage"), System.Drawing.Image)
        Me._chkEmettiDocumento.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_chkEmettiDocumento.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._chkEmettiDocumento.A4_MouseClickImage = CType(resources.GetObject("_chkEmettiDocumento.A4_MouseClickImage"), System.Drawing.Image)
        Me._chkEmettiDocumento.A5_MouseClickImageCHECKED = CType(resources.GetObject("_chkEmettiDocumento.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._chkEmettiDocumento.A6_DisableImage = CType(resources.GetObject("_chkEmettiDocumento.A6_DisableImage"), System.Drawing.Image)
        Me._chkEmettiDocumento.A7_DisableImageCHECKED = CType(resources.GetObject("_chkEmettiDocumento.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._chkEmettiDocumento.BackgroundImage = CType(resources.GetObject("_chkEmettiDocumento.BackgroundImage"), System.Drawing.Image)
        Me._chkEmettiDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._chkEmettiDocumento.Checked = True
        Me._chkEmettiDocumento.CODE = ""
        Me._chkEmettiDocumento.Location = New System.Drawing.Point(439, 166)
        Me._chkEmettiDocumento.Name = "_chkEmettiDocumento"
        Me._chkEmettiDocumento.SHIFTMODE = 0
        Me._chkEmettiDocumento.Size = New System.Drawing.Size(70, 30)
        Me._chkEmettiDocumento.TabIndex = 1067
        Me._chkEmettiDocumento.TabStop = False
        '
        '_txtCodOperatoreImposto
        '
        Me._txtCodOperatoreImposto.BackColor = System.Drawing.Color.Red
        Me._txtCodOperatoreImposto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodOperatoreImposto.ForeColor = System.Drawing.Color.White
        Me._txtCodOperatoreImposto.Location = New System.Drawing.Point(102, 135)
        Me._txtCodOperatoreImposto.MaxLength = 20
        Me._txtCodOperatoreImposto.Multiline = True
        Me._txtCodOperatoreImposto.Name = "_txtCodOperatoreImposto"
        Me._txtCodOperatoreImposto.ReadOnly = True
        Me._txtCodOperatoreImposto.Size = New System.Drawing.Size(172, 24)
        Me._txtCodOperatoreImposto.TabIndex = 1116
        Me._txtCodOperatoreImposto.Visible = False
        '
        'A012_Scontrino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._txtTextCodFisc)
        Me.Controls.Add(Me._txtCodOperatoreImposto)
        Me.Controls.Add(Me._lblScartaConfezione)
        Me.Controls.Add(Me._lblRestRestTicket)
        Me.Controls.Add(Me._gridArticoli)
        Me.Controls.Add(Me._lblUscita4)
        Me.Controls.Add(Me._lblUscita3)
        Me.Controls.Add(Me._lblUscita2)
        Me.Controls.Add(Me._lblUscita1)
        Me.Controls.Add(Me._lblProssimaUscita)
        Me.Controls.Add(Me._lblAcconto)
        Me.Controls.Add(Me._lblspiaStatoComande)
        Me.Controls.Add(Me._txtTextPiva)
        Me.Controls.Add(Me._picCliente_ON)
        Me.Controls.Add(Me._txtTastierinoOutput)
        Me.Controls.Add(Me._btnPULS_OK)
        Me.Controls.Add(Me._btnPULS_Virgola)
        Me.Controls.Add(Me._btnPULS_C)
        Me.Controls.Add(Me._btnPULS_0)
        Me.Controls.Add(Me._btnPULS_5)
        Me.Controls.Add(Me._btnPULS_9)
        Me.Controls.Add(Me._btnPULS_4)
        Me.Controls.Add(Me._btnPULS_8)
        Me.Controls.Add(Me._btnPULS_3)
        Me.Controls.Add(Me._btnPULS_7)
        Me.Controls.Add(Me._btnPULS_2)
        Me.Controls.Add(Me._btnPULS_6)
        Me.Controls.Add(Me._btnPULS_1)
        Me.Controls.Add(Me._btnPULS_FN02)
        Me.Controls.Add(Me._btnPULS_FN01)
        Me.Controls.Add(Me._btnPULS_BuoniPasto)
        Me.Controls.Add(Me._rdbConto01)
        Me.Controls.Add(Me._btnChiudiConto)
        Me.Controls.Add(Me._rdbListino05)
        Me.Controls.Add(Me._rdbListino04)
        Me.Controls.Add(Me._rdbListino03)
        Me.Controls.Add(Me._rdbListino02)
        Me.Controls.Add(Me._rdbListino01)
        Me.Controls.Add(Me._txtCodFisc)
        Me.Controls.Add(Me._txtPiva)
        Me.Controls.Add(Me._txtCodTurno)
        Me.Controls.Add(Me._txtCodOperatore)
        Me.Controls.Add(Me._txtCodCliente)
        Me.Controls.Add(Me._txtCodArticolo)
        Me.Controls.Add(Me._pbRestoScontrino)
        Me.Controls.Add(Me._pbTotaleScontrino)
        Me.Controls.Add(Me._txtArticoliNumber)
        Me.Controls.Add(Me._txtRestoConto)
        Me.Controls.Add(Me._picConto)
        Me.Controls.Add(Me._txtConto)
        Me.Controls.Add(Me._picTurno)
        Me.Controls.Add(Me._picOperatore)
        Me.Controls.Add(Me._picArticolo_OFF)
        Me.Controls.Add(Me._picCliente_OFF)
        Me.Controls.Add(Me._picArticolo_ON)
        Me.Controls.Add(Me._gridDataNEW)
        Me.Controls.Add(Me._rdbConto02)
        Me.Controls.Add(Me._rdbContoXX)
        Me.Controls.Add(Me._btnStampaComande_Timer)
        Me.Controls.Add(Me._btnMaggiorazione)
        Me.Controls.Add(Me._btnSconto)
        Me.Controls.Add(Me._chkEmettiDocumento)
        Me.Controls.Add(Me._lblScontoSuTOT)
        Me.Controls.Add(Me._txtTotale)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = NOMEFORM
        Me.Size = New System.Drawing.Size(512, 580)
        CType(Me._gridArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbRestoScontrino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbTotaleScontrino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picConto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picTurno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picArticolo_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picCliente_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picCliente_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picArticolo_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._gridDataNEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_Virgola, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_FN02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_FN01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnPULS_BuoniPasto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbConto01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnChiudiConto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbListino05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbListino04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbListino03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbListino02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbListino01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbConto02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._rdbContoXX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnStampaComande_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnMaggiorazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnSconto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._chkEmettiDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
