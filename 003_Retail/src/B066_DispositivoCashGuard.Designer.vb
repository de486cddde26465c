Partial Class B066_DispositivoCashGuard
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B066_DispositivoCashGuard))
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me._pcbLogo = New System.Windows.Forms.PictureBox
        Me._lblEuro2 = New System.Windows.Forms.Label
        Me._tmrCONTROLLER = New System.Windows.Forms.Timer(Me.components)
        Me._lblSTATO = New System.Windows.Forms.Label
        Me._lblDepositoDESC = New System.Windows.Forms.Label
        Me._lblDEPOSITO = New System.Windows.Forms.Label
        Me._lblTOTALESCONTRINODesc = New System.Windows.Forms.Label
        Me._lblTOTALESCONTRINO = New System.Windows.Forms.Label
        Me._lblEuro1 = New System.Windows.Forms.Label
        Me._lblCAMBIODesc = New System.Windows.Forms.Label
        Me._lblCAMBIO = New System.Windows.Forms.Label
        Me._lblEuro3 = New System.Windows.Forms.Label
        Me._panImpostazioni = New System.Windows.Forms.Panel
        Me._txtLevelWarningFilter = New System.Windows.Forms.TextBox
        Me._lbl19 = New System.Windows.Forms.Label
        Me._lbl18 = New System.Windows.Forms.Label
        Me._txtForwardCallbackChangeOnly = New System.Windows.Forms.TextBox
        Me._lblImpostazioniEVENTI = New System.Windows.Forms.Label
        Me._txtLogDebug = New System.Windows.Forms.TextBox
        Me._lbl17 = New System.Windows.Forms.Label
        Me._txtLogCAPIToCom = New System.Windows.Forms.TextBox
        Me._lbl16 = New System.Windows.Forms.Label
        Me._txtLogComToCAPI = New System.Windows.Forms.TextBox
        Me._lbl15 = New System.Windows.Forms.Label
        Me._lbl14 = New System.Windows.Forms.Label
        Me._txtLogCAPIToCR = New System.Windows.Forms.TextBox
        Me._lbl13 = New System.Windows.Forms.Label
        Me._lbl12 = New System.Windows.Forms.Label
        Me._txtLogCRToCAPI = New System.Windows.Forms.TextBox
        Me._lbl11 = New System.Windows.Forms.Label
        Me._txtLoggSendEvents = New System.Windows.Forms.TextBox
        Me._txtLoggEveryCallback = New System.Windows.Forms.TextBox
        Me._lblImpostazioniLOGGING = New System.Windows.Forms.Label
        Me._lbl10 = New System.Windows.Forms.Label
        Me._txtAutoDisable = New System.Windows.Forms.TextBox
        Me._txtLegacySystem = New System.Windows.Forms.TextBox
        Me._txtCurrencyDecimals = New System.Windows.Forms.TextBox
        Me._lbl09 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._txtStatusOkTimeout = New System.Windows.Forms.TextBox
        Me._lbl07 = New System.Windows.Forms.Label
        Me._lbl06 = New System.Windows.Forms.Label
        Me._lbl05 = New System.Windows.Forms.Label
        Me._lbl04 = New System.Windows.Forms.Label
        Me._lbl03 = New System.Windows.Forms.Label
        Me._lbl02 = New System.Windows.Forms.Label
        Me._txtRegretOkCheck = New System.Windows.Forms.TextBox
        Me._btnChangeSettingsPermanent = New System.Windows.Forms.Button
        Me._txtChangeOkCheck = New System.Windows.Forms.TextBox
        Me._lbl01 = New System.Windows.Forms.Label
        Me._txtPayOutOkCheck = New System.Windows.Forms.TextBox
        Me._txtAskPayOutAmountLimit = New System.Windows.Forms.TextBox
        Me._lblImpostazioniOPERAZIONI = New System.Windows.Forms.Label
        Me._btnChangeSettingsNextPayout = New System.Windows.Forms.Button
        Me._btnDefaultSettings = New System.Windows.Forms.Button
        Me._btnClearSettings = New System.Windows.Forms.Button
        Me._txtPayOutAmountPerTimeLimitAmount = New System.Windows.Forms.TextBox
        Me._txtPayOutAmountPerTimeLimitSeconds = New System.Windows.Forms.TextBox
        Me._panRisposteEventi = New System.Windows.Forms.Panel
        Me._lblRisposteEventi = New System.Windows.Forms.Label
        Me._lblRispostaTestoCMD = New System.Windows.Forms.Label
        Me._lsbEVENTI = New System.Windows.Forms.ListBox
        Me._lblRispostaCodiceCMD = New System.Windows.Forms.Label
        Me._btnCancellaRispostaCMD = New System.Windows.Forms.Button
        Me._btnCancellaListaEventi = New System.Windows.Forms.Button
        Me._lblTransactionID = New System.Windows.Forms.Label
        Me._txtTransactId = New System.Windows.Forms.TextBox
        Me._lblRestAmount = New System.Windows.Forms.Label
        Me._txtRestAmount = New System.Windows.Forms.TextBox
        Me._panComandi = New System.Windows.Forms.Panel
        Me._lblComandi = New System.Windows.Forms.Label
        Me._btnReset = New System.Windows.Forms.Button
        Me._txtAmountDue = New System.Windows.Forms.TextBox
        Me._btnAmountDue = New System.Windows.Forms.Button
        Me._btnRegretAll = New System.Windows.Forms.Button
        Me._btnRegretNote = New System.Windows.Forms.Button
        Me._btnChange = New System.Windows.Forms.Button
        Me._btnAskPayout = New System.Windows.Forms.Button
        Me._btnPayout = New System.Windows.Forms.Button
        Me._txtDispensaVerifica = New System.Windows.Forms.TextBox
        Me._txtPayoutAmountDispense = New System.Windows.Forms.TextBox
        Me._txtDispensa = New System.Windows.Forms.TextBox
        Me._txtPayoutAmountDeposit = New System.Windows.Forms.TextBox
        Me._btnDispensa = New System.Windows.Forms.Button
        Me._btnEnablePayin = New System.Windows.Forms.Button
        Me._btnDeposita = New System.Windows.Forms.Button
        Me._btnDisablePayin = New System.Windows.Forms.Button
        Me._lblDeposita = New System.Windows.Forms.Label
        Me._lblDispensa = New System.Windows.Forms.Label
        Me._lblVers = New System.Windows.Forms.Label
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panImpostazioni.SuspendLayout()
        Me._panRisposteEventi.SuspendLayout()
        Me._panComandi.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(765, 682)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 18
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_pcbLogo
        '
        Me._pcbLogo.BackColor = System.Drawing.Color.Black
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
        '_lblSTATO
        '
        Me._lblSTATO.BackColor = System.Drawing.Color.Gray
        Me._lblSTATO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSTATO.ForeColor = System.Drawing.Color.White
        Me._lblSTATO.Location = New System.Drawing.Point(12, 686)
        Me._lblSTATO.Name = "_lblSTATO"
        Me._lblSTATO.Size = New System.Drawing.Size(237, 35)
        Me._lblSTATO.TabIndex = 10
        Me._lblSTATO.Text = "NON LOGGATO"
        Me._lblSTATO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        '_panImpostazioni
        '
        Me._panImpostazioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._panImpostazioni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panImpostazioni.Controls.Add(Me._txtLevelWarningFilter)
        Me._panImpostazioni.Controls.Add(Me._lbl19)
        Me._panImpostazioni.Controls.Add(Me._lbl18)
        Me._panImpostazioni.Controls.Add(Me._txtForwardCallbackChangeOnly)
        Me._panImpostazioni.Controls.Add(Me._lblImpostazioniEVENTI)
        Me._panImpostazioni.Controls.Add(Me._txtLogDebug)
        Me._panImpostazioni.Controls.Add(Me._lbl17)
        Me._panImpostazioni.Controls.Add(Me._txtLogCAPIToCom)
        Me._panImpostazioni.Controls.Add(Me._lbl16)
        Me._panImpostazioni.Controls.Add(Me._txtLogComToCAPI)
        Me._panImpostazioni.Controls.Add(Me._lbl15)
        Me._panImpostazioni.Controls.Add(Me._lbl14)
        Me._panImpostazioni.Controls.Add(Me._txtLogCAPIToCR)
        Me._panImpostazioni.Controls.Add(Me._lbl13)
        Me._panImpostazioni.Controls.Add(Me._lbl12)
        Me._panImpostazioni.Controls.Add(Me._txtLogCRToCAPI)
        Me._panImpostazioni.Controls.Add(Me._lbl11)
        Me._panImpostazioni.Controls.Add(Me._txtLoggSendEvents)
        Me._panImpostazioni.Controls.Add(Me._txtLoggEveryCallback)
        Me._panImpostazioni.Controls.Add(Me._lblImpostazioniLOGGING)
        Me._panImpostazioni.Controls.Add(Me._lbl10)
        Me._panImpostazioni.Controls.Add(Me._txtAutoDisable)
        Me._panImpostazioni.Controls.Add(Me._txtLegacySystem)
        Me._panImpostazioni.Controls.Add(Me._txtCurrencyDecimals)
        Me._panImpostazioni.Controls.Add(Me._lbl09)
        Me._panImpostazioni.Controls.Add(Me.Label8)
        Me._panImpostazioni.Controls.Add(Me._txtStatusOkTimeout)
        Me._panImpostazioni.Controls.Add(Me._lbl07)
        Me._panImpostazioni.Controls.Add(Me._lbl06)
        Me._panImpostazioni.Controls.Add(Me._lbl05)
        Me._panImpostazioni.Controls.Add(Me._lbl04)
        Me._panImpostazioni.Controls.Add(Me._lbl03)
        Me._panImpostazioni.Controls.Add(Me._lbl02)
        Me._panImpostazioni.Controls.Add(Me._txtRegretOkCheck)
        Me._panImpostazioni.Controls.Add(Me._btnChangeSettingsPermanent)
        Me._panImpostazioni.Controls.Add(Me._txtChangeOkCheck)
        Me._panImpostazioni.Controls.Add(Me._lbl01)
        Me._panImpostazioni.Controls.Add(Me._txtPayOutOkCheck)
        Me._panImpostazioni.Controls.Add(Me._txtAskPayOutAmountLimit)
        Me._panImpostazioni.Controls.Add(Me._lblImpostazioniOPERAZIONI)
        Me._panImpostazioni.Controls.Add(Me._btnChangeSettingsNextPayout)
        Me._panImpostazioni.Controls.Add(Me._btnDefaultSettings)
        Me._panImpostazioni.Controls.Add(Me._btnClearSettings)
        Me._panImpostazioni.Controls.Add(Me._txtPayOutAmountPerTimeLimitAmount)
        Me._panImpostazioni.Controls.Add(Me._txtPayOutAmountPerTimeLimitSeconds)
        Me._panImpostazioni.ForeColor = System.Drawing.Color.Black
        Me._panImpostazioni.Location = New System.Drawing.Point(12, 102)
        Me._panImpostazioni.Name = "_panImpostazioni"
        Me._panImpostazioni.Size = New System.Drawing.Size(298, 568)
        Me._panImpostazioni.TabIndex = 172
        '
        '_txtLevelWarningFilter
        '
        Me._txtLevelWarningFilter.AcceptsReturn = True
        Me._txtLevelWarningFilter.BackColor = System.Drawing.SystemColors.Window
        Me._txtLevelWarningFilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLevelWarningFilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLevelWarningFilter.Location = New System.Drawing.Point(204, 470)
        Me._txtLevelWarningFilter.MaxLength = 0
        Me._txtLevelWarningFilter.Name = "_txtLevelWarningFilter"
        Me._txtLevelWarningFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLevelWarningFilter.Size = New System.Drawing.Size(81, 20)
        Me._txtLevelWarningFilter.TabIndex = 247
        '
        '_lbl19
        '
        Me._lbl19.BackColor = System.Drawing.SystemColors.Control
        Me._lbl19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl19.Location = New System.Drawing.Point(9, 470)
        Me._lbl19.Name = "_lbl19"
        Me._lbl19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl19.Size = New System.Drawing.Size(189, 20)
        Me._lbl19.TabIndex = 280
        Me._lbl19.Text = "LevelWarningFilter"
        Me._lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl18
        '
        Me._lbl18.BackColor = System.Drawing.SystemColors.Control
        Me._lbl18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl18.Location = New System.Drawing.Point(9, 448)
        Me._lbl18.Name = "_lbl18"
        Me._lbl18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl18.Size = New System.Drawing.Size(189, 20)
        Me._lbl18.TabIndex = 279
        Me._lbl18.Text = "ForwardCallbackChangeOnly"
        Me._lbl18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtForwardCallbackChangeOnly
        '
        Me._txtForwardCallbackChangeOnly.AcceptsReturn = True
        Me._txtForwardCallbackChangeOnly.BackColor = System.Drawing.SystemColors.Window
        Me._txtForwardCallbackChangeOnly.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtForwardCallbackChangeOnly.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtForwardCallbackChangeOnly.Location = New System.Drawing.Point(204, 448)
        Me._txtForwardCallbackChangeOnly.MaxLength = 0
        Me._txtForwardCallbackChangeOnly.Name = "_txtForwardCallbackChangeOnly"
        Me._txtForwardCallbackChangeOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtForwardCallbackChangeOnly.Size = New System.Drawing.Size(81, 20)
        Me._txtForwardCallbackChangeOnly.TabIndex = 216
        '
        '_lblImpostazioniEVENTI
        '
        Me._lblImpostazioniEVENTI.ForeColor = System.Drawing.Color.Black
        Me._lblImpostazioniEVENTI.Location = New System.Drawing.Point(9, 429)
        Me._lblImpostazioniEVENTI.Name = "_lblImpostazioniEVENTI"
        Me._lblImpostazioniEVENTI.Size = New System.Drawing.Size(276, 13)
        Me._lblImpostazioniEVENTI.TabIndex = 278
        Me._lblImpostazioniEVENTI.Text = "IMPOSTAZIONI EVENTI"
        '
        '_txtLogDebug
        '
        Me._txtLogDebug.AcceptsReturn = True
        Me._txtLogDebug.BackColor = System.Drawing.SystemColors.Window
        Me._txtLogDebug.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLogDebug.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLogDebug.Location = New System.Drawing.Point(204, 401)
        Me._txtLogDebug.MaxLength = 0
        Me._txtLogDebug.Name = "_txtLogDebug"
        Me._txtLogDebug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLogDebug.Size = New System.Drawing.Size(81, 20)
        Me._txtLogDebug.TabIndex = 232
        '
        '_lbl17
        '
        Me._lbl17.BackColor = System.Drawing.SystemColors.Control
        Me._lbl17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl17.Location = New System.Drawing.Point(9, 401)
        Me._lbl17.Name = "_lbl17"
        Me._lbl17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl17.Size = New System.Drawing.Size(189, 20)
        Me._lbl17.TabIndex = 275
        Me._lbl17.Text = "LogDebug"
        Me._lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtLogCAPIToCom
        '
        Me._txtLogCAPIToCom.AcceptsReturn = True
        Me._txtLogCAPIToCom.BackColor = System.Drawing.SystemColors.Window
        Me._txtLogCAPIToCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLogCAPIToCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLogCAPIToCom.Location = New System.Drawing.Point(204, 379)
        Me._txtLogCAPIToCom.MaxLength = 0
        Me._txtLogCAPIToCom.Name = "_txtLogCAPIToCom"
        Me._txtLogCAPIToCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLogCAPIToCom.Size = New System.Drawing.Size(81, 20)
        Me._txtLogCAPIToCom.TabIndex = 230
        '
        '_lbl16
        '
        Me._lbl16.BackColor = System.Drawing.SystemColors.Control
        Me._lbl16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl16.Location = New System.Drawing.Point(9, 379)
        Me._lbl16.Name = "_lbl16"
        Me._lbl16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl16.Size = New System.Drawing.Size(189, 20)
        Me._lbl16.TabIndex = 274
        Me._lbl16.Text = "LogCAPIToCom"
        Me._lbl16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtLogComToCAPI
        '
        Me._txtLogComToCAPI.AcceptsReturn = True
        Me._txtLogComToCAPI.BackColor = System.Drawing.SystemColors.Window
        Me._txtLogComToCAPI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLogComToCAPI.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLogComToCAPI.Location = New System.Drawing.Point(204, 357)
        Me._txtLogComToCAPI.MaxLength = 0
        Me._txtLogComToCAPI.Name = "_txtLogComToCAPI"
        Me._txtLogComToCAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLogComToCAPI.Size = New System.Drawing.Size(81, 20)
        Me._txtLogComToCAPI.TabIndex = 228
        '
        '_lbl15
        '
        Me._lbl15.BackColor = System.Drawing.SystemColors.Control
        Me._lbl15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl15.Location = New System.Drawing.Point(9, 357)
        Me._lbl15.Name = "_lbl15"
        Me._lbl15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl15.Size = New System.Drawing.Size(189, 20)
        Me._lbl15.TabIndex = 273
        Me._lbl15.Text = "LogComToCAPI"
        Me._lbl15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl14
        '
        Me._lbl14.BackColor = System.Drawing.SystemColors.Control
        Me._lbl14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl14.Location = New System.Drawing.Point(9, 335)
        Me._lbl14.Name = "_lbl14"
        Me._lbl14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl14.Size = New System.Drawing.Size(189, 20)
        Me._lbl14.TabIndex = 272
        Me._lbl14.Text = "LogCAPIToCR"
        Me._lbl14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtLogCAPIToCR
        '
        Me._txtLogCAPIToCR.AcceptsReturn = True
        Me._txtLogCAPIToCR.BackColor = System.Drawing.SystemColors.Window
        Me._txtLogCAPIToCR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLogCAPIToCR.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLogCAPIToCR.Location = New System.Drawing.Point(204, 335)
        Me._txtLogCAPIToCR.MaxLength = 0
        Me._txtLogCAPIToCR.Name = "_txtLogCAPIToCR"
        Me._txtLogCAPIToCR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLogCAPIToCR.Size = New System.Drawing.Size(81, 20)
        Me._txtLogCAPIToCR.TabIndex = 226
        '
        '_lbl13
        '
        Me._lbl13.BackColor = System.Drawing.SystemColors.Control
        Me._lbl13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl13.Location = New System.Drawing.Point(9, 313)
        Me._lbl13.Name = "_lbl13"
        Me._lbl13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl13.Size = New System.Drawing.Size(189, 20)
        Me._lbl13.TabIndex = 271
        Me._lbl13.Text = "LogCRToCAPI"
        Me._lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl12
        '
        Me._lbl12.BackColor = System.Drawing.SystemColors.Control
        Me._lbl12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl12.Location = New System.Drawing.Point(9, 291)
        Me._lbl12.Name = "_lbl12"
        Me._lbl12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl12.Size = New System.Drawing.Size(189, 20)
        Me._lbl12.TabIndex = 270
        Me._lbl12.Text = "LoggSendEvents"
        Me._lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtLogCRToCAPI
        '
        Me._txtLogCRToCAPI.AcceptsReturn = True
        Me._txtLogCRToCAPI.BackColor = System.Drawing.SystemColors.Window
        Me._txtLogCRToCAPI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLogCRToCAPI.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLogCRToCAPI.Location = New System.Drawing.Point(204, 313)
        Me._txtLogCRToCAPI.MaxLength = 0
        Me._txtLogCRToCAPI.Name = "_txtLogCRToCAPI"
        Me._txtLogCRToCAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLogCRToCAPI.Size = New System.Drawing.Size(81, 20)
        Me._txtLogCRToCAPI.TabIndex = 224
        '
        '_lbl11
        '
        Me._lbl11.BackColor = System.Drawing.SystemColors.Control
        Me._lbl11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl11.Location = New System.Drawing.Point(9, 269)
        Me._lbl11.Name = "_lbl11"
        Me._lbl11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl11.Size = New System.Drawing.Size(189, 20)
        Me._lbl11.TabIndex = 260
        Me._lbl11.Text = "LoggEveryCallback"
        Me._lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtLoggSendEvents
        '
        Me._txtLoggSendEvents.AcceptsReturn = True
        Me._txtLoggSendEvents.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoggSendEvents.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoggSendEvents.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoggSendEvents.Location = New System.Drawing.Point(204, 291)
        Me._txtLoggSendEvents.MaxLength = 0
        Me._txtLoggSendEvents.Name = "_txtLoggSendEvents"
        Me._txtLoggSendEvents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoggSendEvents.Size = New System.Drawing.Size(81, 20)
        Me._txtLoggSendEvents.TabIndex = 222
        '
        '_txtLoggEveryCallback
        '
        Me._txtLoggEveryCallback.AcceptsReturn = True
        Me._txtLoggEveryCallback.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoggEveryCallback.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoggEveryCallback.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoggEveryCallback.Location = New System.Drawing.Point(204, 269)
        Me._txtLoggEveryCallback.MaxLength = 0
        Me._txtLoggEveryCallback.Name = "_txtLoggEveryCallback"
        Me._txtLoggEveryCallback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoggEveryCallback.Size = New System.Drawing.Size(81, 20)
        Me._txtLoggEveryCallback.TabIndex = 219
        '
        '_lblImpostazioniLOGGING
        '
        Me._lblImpostazioniLOGGING.ForeColor = System.Drawing.Color.Black
        Me._lblImpostazioniLOGGING.Location = New System.Drawing.Point(6, 249)
        Me._lblImpostazioniLOGGING.Name = "_lblImpostazioniLOGGING"
        Me._lblImpostazioniLOGGING.Size = New System.Drawing.Size(276, 13)
        Me._lblImpostazioniLOGGING.TabIndex = 258
        Me._lblImpostazioniLOGGING.Text = "IMPOSTAZIONI LOGGING"
        '
        '_lbl10
        '
        Me._lbl10.BackColor = System.Drawing.SystemColors.Control
        Me._lbl10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl10.Location = New System.Drawing.Point(9, 222)
        Me._lbl10.Name = "_lbl10"
        Me._lbl10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl10.Size = New System.Drawing.Size(189, 20)
        Me._lbl10.TabIndex = 257
        Me._lbl10.Text = "AutoDisable"
        Me._lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtAutoDisable
        '
        Me._txtAutoDisable.AcceptsReturn = True
        Me._txtAutoDisable.BackColor = System.Drawing.SystemColors.Window
        Me._txtAutoDisable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAutoDisable.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAutoDisable.Location = New System.Drawing.Point(204, 222)
        Me._txtAutoDisable.MaxLength = 0
        Me._txtAutoDisable.Name = "_txtAutoDisable"
        Me._txtAutoDisable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAutoDisable.Size = New System.Drawing.Size(81, 20)
        Me._txtAutoDisable.TabIndex = 238
        '
        '_txtLegacySystem
        '
        Me._txtLegacySystem.AcceptsReturn = True
        Me._txtLegacySystem.BackColor = System.Drawing.SystemColors.Window
        Me._txtLegacySystem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLegacySystem.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLegacySystem.Location = New System.Drawing.Point(204, 200)
        Me._txtLegacySystem.MaxLength = 0
        Me._txtLegacySystem.Name = "_txtLegacySystem"
        Me._txtLegacySystem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLegacySystem.Size = New System.Drawing.Size(81, 20)
        Me._txtLegacySystem.TabIndex = 239
        '
        '_txtCurrencyDecimals
        '
        Me._txtCurrencyDecimals.AcceptsReturn = True
        Me._txtCurrencyDecimals.BackColor = System.Drawing.SystemColors.Window
        Me._txtCurrencyDecimals.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCurrencyDecimals.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCurrencyDecimals.Location = New System.Drawing.Point(204, 178)
        Me._txtCurrencyDecimals.MaxLength = 0
        Me._txtCurrencyDecimals.Name = "_txtCurrencyDecimals"
        Me._txtCurrencyDecimals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCurrencyDecimals.Size = New System.Drawing.Size(81, 20)
        Me._txtCurrencyDecimals.TabIndex = 244
        '
        '_lbl09
        '
        Me._lbl09.BackColor = System.Drawing.SystemColors.Control
        Me._lbl09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl09.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl09.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl09.Location = New System.Drawing.Point(9, 200)
        Me._lbl09.Name = "_lbl09"
        Me._lbl09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl09.Size = New System.Drawing.Size(189, 20)
        Me._lbl09.TabIndex = 256
        Me._lbl09.Text = "LegacySystem"
        Me._lbl09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(189, 20)
        Me.Label8.TabIndex = 255
        Me.Label8.Text = "CurrencyDecimals"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtStatusOkTimeout
        '
        Me._txtStatusOkTimeout.AcceptsReturn = True
        Me._txtStatusOkTimeout.BackColor = System.Drawing.SystemColors.Window
        Me._txtStatusOkTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStatusOkTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtStatusOkTimeout.Location = New System.Drawing.Point(204, 156)
        Me._txtStatusOkTimeout.MaxLength = 0
        Me._txtStatusOkTimeout.Name = "_txtStatusOkTimeout"
        Me._txtStatusOkTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStatusOkTimeout.Size = New System.Drawing.Size(81, 20)
        Me._txtStatusOkTimeout.TabIndex = 242
        '
        '_lbl07
        '
        Me._lbl07.BackColor = System.Drawing.SystemColors.Control
        Me._lbl07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl07.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl07.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl07.Location = New System.Drawing.Point(9, 156)
        Me._lbl07.Name = "_lbl07"
        Me._lbl07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl07.Size = New System.Drawing.Size(189, 20)
        Me._lbl07.TabIndex = 254
        Me._lbl07.Text = "StatusOkTimeout"
        Me._lbl07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl06
        '
        Me._lbl06.BackColor = System.Drawing.SystemColors.Control
        Me._lbl06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl06.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl06.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl06.Location = New System.Drawing.Point(9, 134)
        Me._lbl06.Name = "_lbl06"
        Me._lbl06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl06.Size = New System.Drawing.Size(189, 20)
        Me._lbl06.TabIndex = 253
        Me._lbl06.Text = "RegretOkCheck"
        Me._lbl06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl05
        '
        Me._lbl05.BackColor = System.Drawing.SystemColors.Control
        Me._lbl05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl05.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl05.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl05.Location = New System.Drawing.Point(9, 112)
        Me._lbl05.Name = "_lbl05"
        Me._lbl05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl05.Size = New System.Drawing.Size(189, 20)
        Me._lbl05.TabIndex = 252
        Me._lbl05.Text = "ChangeOkCheck"
        Me._lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl04
        '
        Me._lbl04.BackColor = System.Drawing.SystemColors.Control
        Me._lbl04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl04.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl04.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl04.Location = New System.Drawing.Point(9, 90)
        Me._lbl04.Name = "_lbl04"
        Me._lbl04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl04.Size = New System.Drawing.Size(189, 20)
        Me._lbl04.TabIndex = 251
        Me._lbl04.Text = "PayOutOkCheck"
        Me._lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl03
        '
        Me._lbl03.BackColor = System.Drawing.SystemColors.Control
        Me._lbl03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl03.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl03.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl03.Location = New System.Drawing.Point(9, 68)
        Me._lbl03.Name = "_lbl03"
        Me._lbl03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl03.Size = New System.Drawing.Size(189, 20)
        Me._lbl03.TabIndex = 250
        Me._lbl03.Text = "AskPayOutAmountLimit"
        Me._lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl02
        '
        Me._lbl02.BackColor = System.Drawing.SystemColors.Control
        Me._lbl02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl02.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl02.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl02.Location = New System.Drawing.Point(9, 46)
        Me._lbl02.Name = "_lbl02"
        Me._lbl02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl02.Size = New System.Drawing.Size(189, 20)
        Me._lbl02.TabIndex = 249
        Me._lbl02.Text = "PayOutAmountPerTimeLimitSeconds"
        Me._lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtRegretOkCheck
        '
        Me._txtRegretOkCheck.AcceptsReturn = True
        Me._txtRegretOkCheck.BackColor = System.Drawing.SystemColors.Window
        Me._txtRegretOkCheck.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRegretOkCheck.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRegretOkCheck.Location = New System.Drawing.Point(204, 134)
        Me._txtRegretOkCheck.MaxLength = 0
        Me._txtRegretOkCheck.Name = "_txtRegretOkCheck"
        Me._txtRegretOkCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRegretOkCheck.Size = New System.Drawing.Size(81, 20)
        Me._txtRegretOkCheck.TabIndex = 214
        '
        '_btnChangeSettingsPermanent
        '
        Me._btnChangeSettingsPermanent.BackColor = System.Drawing.SystemColors.Control
        Me._btnChangeSettingsPermanent.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnChangeSettingsPermanent.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnChangeSettingsPermanent.Location = New System.Drawing.Point(105, 500)
        Me._btnChangeSettingsPermanent.Name = "_btnChangeSettingsPermanent"
        Me._btnChangeSettingsPermanent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnChangeSettingsPermanent.Size = New System.Drawing.Size(180, 25)
        Me._btnChangeSettingsPermanent.TabIndex = 248
        Me._btnChangeSettingsPermanent.Text = "CAMBIA PERMANENTEMENTE"
        Me._btnChangeSettingsPermanent.UseVisualStyleBackColor = True
        '
        '_txtChangeOkCheck
        '
        Me._txtChangeOkCheck.AcceptsReturn = True
        Me._txtChangeOkCheck.BackColor = System.Drawing.SystemColors.Window
        Me._txtChangeOkCheck.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtChangeOkCheck.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtChangeOkCheck.Location = New System.Drawing.Point(204, 112)
        Me._txtChangeOkCheck.MaxLength = 0
        Me._txtChangeOkCheck.Name = "_txtChangeOkCheck"
        Me._txtChangeOkCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtChangeOkCheck.Size = New System.Drawing.Size(81, 20)
        Me._txtChangeOkCheck.TabIndex = 212
        '
        '_lbl01
        '
        Me._lbl01.BackColor = System.Drawing.SystemColors.Control
        Me._lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl01.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl01.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl01.Location = New System.Drawing.Point(9, 24)
        Me._lbl01.Name = "_lbl01"
        Me._lbl01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl01.Size = New System.Drawing.Size(189, 20)
        Me._lbl01.TabIndex = 204
        Me._lbl01.Text = "PayOutAmountPerTimeLimitAmount"
        Me._lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtPayOutOkCheck
        '
        Me._txtPayOutOkCheck.AcceptsReturn = True
        Me._txtPayOutOkCheck.BackColor = System.Drawing.SystemColors.Window
        Me._txtPayOutOkCheck.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPayOutOkCheck.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPayOutOkCheck.Location = New System.Drawing.Point(204, 90)
        Me._txtPayOutOkCheck.MaxLength = 0
        Me._txtPayOutOkCheck.Name = "_txtPayOutOkCheck"
        Me._txtPayOutOkCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPayOutOkCheck.Size = New System.Drawing.Size(81, 20)
        Me._txtPayOutOkCheck.TabIndex = 210
        '
        '_txtAskPayOutAmountLimit
        '
        Me._txtAskPayOutAmountLimit.AcceptsReturn = True
        Me._txtAskPayOutAmountLimit.BackColor = System.Drawing.SystemColors.Window
        Me._txtAskPayOutAmountLimit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAskPayOutAmountLimit.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAskPayOutAmountLimit.Location = New System.Drawing.Point(204, 68)
        Me._txtAskPayOutAmountLimit.MaxLength = 0
        Me._txtAskPayOutAmountLimit.Name = "_txtAskPayOutAmountLimit"
        Me._txtAskPayOutAmountLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAskPayOutAmountLimit.Size = New System.Drawing.Size(81, 20)
        Me._txtAskPayOutAmountLimit.TabIndex = 208
        '
        '_lblImpostazioniOPERAZIONI
        '
        Me._lblImpostazioniOPERAZIONI.ForeColor = System.Drawing.Color.Black
        Me._lblImpostazioniOPERAZIONI.Location = New System.Drawing.Point(6, 6)
        Me._lblImpostazioniOPERAZIONI.Name = "_lblImpostazioniOPERAZIONI"
        Me._lblImpostazioniOPERAZIONI.Size = New System.Drawing.Size(276, 13)
        Me._lblImpostazioniOPERAZIONI.TabIndex = 102
        Me._lblImpostazioniOPERAZIONI.Text = "IMPOSTAZIONI OPERAZIONI"
        '
        '_btnChangeSettingsNextPayout
        '
        Me._btnChangeSettingsNextPayout.BackColor = System.Drawing.SystemColors.Control
        Me._btnChangeSettingsNextPayout.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnChangeSettingsNextPayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnChangeSettingsNextPayout.Location = New System.Drawing.Point(105, 531)
        Me._btnChangeSettingsNextPayout.Name = "_btnChangeSettingsNextPayout"
        Me._btnChangeSettingsNextPayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnChangeSettingsNextPayout.Size = New System.Drawing.Size(180, 25)
        Me._btnChangeSettingsNextPayout.TabIndex = 234
        Me._btnChangeSettingsNextPayout.Text = "SOLO PROSSIMA OPERAZIONE"
        Me._btnChangeSettingsNextPayout.UseVisualStyleBackColor = True
        '
        '_btnDefaultSettings
        '
        Me._btnDefaultSettings.BackColor = System.Drawing.SystemColors.Control
        Me._btnDefaultSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnDefaultSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnDefaultSettings.Location = New System.Drawing.Point(9, 500)
        Me._btnDefaultSettings.Name = "_btnDefaultSettings"
        Me._btnDefaultSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnDefaultSettings.Size = New System.Drawing.Size(89, 25)
        Me._btnDefaultSettings.TabIndex = 237
        Me._btnDefaultSettings.Text = "DEFAULT"
        Me._btnDefaultSettings.UseVisualStyleBackColor = True
        '
        '_btnClearSettings
        '
        Me._btnClearSettings.BackColor = System.Drawing.SystemColors.Control
        Me._btnClearSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnClearSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnClearSettings.Location = New System.Drawing.Point(10, 531)
        Me._btnClearSettings.Name = "_btnClearSettings"
        Me._btnClearSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnClearSettings.Size = New System.Drawing.Size(89, 25)
        Me._btnClearSettings.TabIndex = 236
        Me._btnClearSettings.Text = "CLEAR"
        Me._btnClearSettings.UseVisualStyleBackColor = True
        '
        '_txtPayOutAmountPerTimeLimitAmount
        '
        Me._txtPayOutAmountPerTimeLimitAmount.AcceptsReturn = True
        Me._txtPayOutAmountPerTimeLimitAmount.BackColor = System.Drawing.SystemColors.Window
        Me._txtPayOutAmountPerTimeLimitAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPayOutAmountPerTimeLimitAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPayOutAmountPerTimeLimitAmount.Location = New System.Drawing.Point(204, 24)
        Me._txtPayOutAmountPerTimeLimitAmount.MaxLength = 0
        Me._txtPayOutAmountPerTimeLimitAmount.Name = "_txtPayOutAmountPerTimeLimitAmount"
        Me._txtPayOutAmountPerTimeLimitAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPayOutAmountPerTimeLimitAmount.Size = New System.Drawing.Size(81, 20)
        Me._txtPayOutAmountPerTimeLimitAmount.TabIndex = 203
        '
        '_txtPayOutAmountPerTimeLimitSeconds
        '
        Me._txtPayOutAmountPerTimeLimitSeconds.AcceptsReturn = True
        Me._txtPayOutAmountPerTimeLimitSeconds.BackColor = System.Drawing.SystemColors.Window
        Me._txtPayOutAmountPerTimeLimitSeconds.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPayOutAmountPerTimeLimitSeconds.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPayOutAmountPerTimeLimitSeconds.Location = New System.Drawing.Point(204, 46)
        Me._txtPayOutAmountPerTimeLimitSeconds.MaxLength = 0
        Me._txtPayOutAmountPerTimeLimitSeconds.Name = "_txtPayOutAmountPerTimeLimitSeconds"
        Me._txtPayOutAmountPerTimeLimitSeconds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPayOutAmountPerTimeLimitSeconds.Size = New System.Drawing.Size(81, 20)
        Me._txtPayOutAmountPerTimeLimitSeconds.TabIndex = 205
        '
        '_panRisposteEventi
        '
        Me._panRisposteEventi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._panRisposteEventi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panRisposteEventi.Controls.Add(Me._lblRisposteEventi)
        Me._panRisposteEventi.Controls.Add(Me._lblRispostaTestoCMD)
        Me._panRisposteEventi.Controls.Add(Me._lsbEVENTI)
        Me._panRisposteEventi.Controls.Add(Me._lblRispostaCodiceCMD)
        Me._panRisposteEventi.Controls.Add(Me._btnCancellaRispostaCMD)
        Me._panRisposteEventi.Controls.Add(Me._btnCancellaListaEventi)
        Me._panRisposteEventi.Location = New System.Drawing.Point(316, 355)
        Me._panRisposteEventi.Name = "_panRisposteEventi"
        Me._panRisposteEventi.Size = New System.Drawing.Size(569, 315)
        Me._panRisposteEventi.TabIndex = 173
        '
        '_lblRisposteEventi
        '
        Me._lblRisposteEventi.AutoSize = True
        Me._lblRisposteEventi.ForeColor = System.Drawing.Color.Black
        Me._lblRisposteEventi.Location = New System.Drawing.Point(224, 6)
        Me._lblRisposteEventi.Name = "_lblRisposteEventi"
        Me._lblRisposteEventi.Size = New System.Drawing.Size(121, 13)
        Me._lblRisposteEventi.TabIndex = 102
        Me._lblRisposteEventi.Text = "RISPOSTE ED EVENTI"
        '
        '_lblRispostaTestoCMD
        '
        Me._lblRispostaTestoCMD.BackColor = System.Drawing.Color.White
        Me._lblRispostaTestoCMD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblRispostaTestoCMD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRispostaTestoCMD.ForeColor = System.Drawing.Color.Black
        Me._lblRispostaTestoCMD.Location = New System.Drawing.Point(75, 26)
        Me._lblRispostaTestoCMD.Name = "_lblRispostaTestoCMD"
        Me._lblRispostaTestoCMD.Size = New System.Drawing.Size(483, 30)
        Me._lblRispostaTestoCMD.TabIndex = 101
        Me._lblRispostaTestoCMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lsbEVENTI
        '
        Me._lsbEVENTI.BackColor = System.Drawing.Color.White
        Me._lsbEVENTI.FormattingEnabled = True
        Me._lsbEVENTI.Location = New System.Drawing.Point(9, 91)
        Me._lsbEVENTI.Name = "_lsbEVENTI"
        Me._lsbEVENTI.Size = New System.Drawing.Size(549, 212)
        Me._lsbEVENTI.TabIndex = 99
        '
        '_lblRispostaCodiceCMD
        '
        Me._lblRispostaCodiceCMD.BackColor = System.Drawing.Color.White
        Me._lblRispostaCodiceCMD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblRispostaCodiceCMD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRispostaCodiceCMD.ForeColor = System.Drawing.Color.Black
        Me._lblRispostaCodiceCMD.Location = New System.Drawing.Point(9, 26)
        Me._lblRispostaCodiceCMD.Name = "_lblRispostaCodiceCMD"
        Me._lblRispostaCodiceCMD.Size = New System.Drawing.Size(60, 30)
        Me._lblRispostaCodiceCMD.TabIndex = 100
        Me._lblRispostaCodiceCMD.Text = "0"
        Me._lblRispostaCodiceCMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnCancellaRispostaCMD
        '
        Me._btnCancellaRispostaCMD.BackColor = System.Drawing.SystemColors.Control
        Me._btnCancellaRispostaCMD.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnCancellaRispostaCMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnCancellaRispostaCMD.Location = New System.Drawing.Point(9, 60)
        Me._btnCancellaRispostaCMD.Name = "_btnCancellaRispostaCMD"
        Me._btnCancellaRispostaCMD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnCancellaRispostaCMD.Size = New System.Drawing.Size(200, 25)
        Me._btnCancellaRispostaCMD.TabIndex = 94
        Me._btnCancellaRispostaCMD.Text = "CANCELLA RISPOSTA"
        Me._btnCancellaRispostaCMD.UseVisualStyleBackColor = False
        '
        '_btnCancellaListaEventi
        '
        Me._btnCancellaListaEventi.BackColor = System.Drawing.SystemColors.Control
        Me._btnCancellaListaEventi.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnCancellaListaEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnCancellaListaEventi.Location = New System.Drawing.Point(358, 60)
        Me._btnCancellaListaEventi.Name = "_btnCancellaListaEventi"
        Me._btnCancellaListaEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnCancellaListaEventi.Size = New System.Drawing.Size(200, 25)
        Me._btnCancellaListaEventi.TabIndex = 95
        Me._btnCancellaListaEventi.Text = "CANCELLA EVENTI"
        Me._btnCancellaListaEventi.UseVisualStyleBackColor = False
        '
        '_lblTransactionID
        '
        Me._lblTransactionID.AutoSize = True
        Me._lblTransactionID.BackColor = System.Drawing.Color.Silver
        Me._lblTransactionID.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTransactionID.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTransactionID.Location = New System.Drawing.Point(458, 685)
        Me._lblTransactionID.Name = "_lblTransactionID"
        Me._lblTransactionID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTransactionID.Size = New System.Drawing.Size(79, 13)
        Me._lblTransactionID.TabIndex = 180
        Me._lblTransactionID.Text = "ID Transazione"
        '
        '_txtTransactId
        '
        Me._txtTransactId.AcceptsReturn = True
        Me._txtTransactId.BackColor = System.Drawing.Color.Blue
        Me._txtTransactId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTransactId.ForeColor = System.Drawing.Color.White
        Me._txtTransactId.Location = New System.Drawing.Point(461, 701)
        Me._txtTransactId.MaxLength = 0
        Me._txtTransactId.Name = "_txtTransactId"
        Me._txtTransactId.ReadOnly = True
        Me._txtTransactId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTransactId.Size = New System.Drawing.Size(81, 20)
        Me._txtTransactId.TabIndex = 179
        Me._txtTransactId.Text = "1"
        '
        '_lblRestAmount
        '
        Me._lblRestAmount.AutoSize = True
        Me._lblRestAmount.BackColor = System.Drawing.Color.Silver
        Me._lblRestAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRestAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRestAmount.Location = New System.Drawing.Point(545, 685)
        Me._lblRestAmount.Name = "_lblRestAmount"
        Me._lblRestAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRestAmount.Size = New System.Drawing.Size(91, 13)
        Me._lblRestAmount.TabIndex = 182
        Me._lblRestAmount.Text = "Ammontare Resto"
        '
        '_txtRestAmount
        '
        Me._txtRestAmount.AcceptsReturn = True
        Me._txtRestAmount.BackColor = System.Drawing.Color.Blue
        Me._txtRestAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRestAmount.ForeColor = System.Drawing.Color.White
        Me._txtRestAmount.Location = New System.Drawing.Point(548, 701)
        Me._txtRestAmount.MaxLength = 0
        Me._txtRestAmount.Name = "_txtRestAmount"
        Me._txtRestAmount.ReadOnly = True
        Me._txtRestAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRestAmount.Size = New System.Drawing.Size(81, 20)
        Me._txtRestAmount.TabIndex = 181
        '
        '_panComandi
        '
        Me._panComandi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._panComandi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panComandi.Controls.Add(Me._lblComandi)
        Me._panComandi.Controls.Add(Me._btnReset)
        Me._panComandi.Controls.Add(Me._txtAmountDue)
        Me._panComandi.Controls.Add(Me._btnAmountDue)
        Me._panComandi.Controls.Add(Me._btnRegretAll)
        Me._panComandi.Controls.Add(Me._btnRegretNote)
        Me._panComandi.Controls.Add(Me._btnChange)
        Me._panComandi.Controls.Add(Me._btnAskPayout)
        Me._panComandi.Controls.Add(Me._btnPayout)
        Me._panComandi.Controls.Add(Me._txtDispensaVerifica)
        Me._panComandi.Controls.Add(Me._txtPayoutAmountDispense)
        Me._panComandi.Controls.Add(Me._txtDispensa)
        Me._panComandi.Controls.Add(Me._txtPayoutAmountDeposit)
        Me._panComandi.Controls.Add(Me._btnDispensa)
        Me._panComandi.Controls.Add(Me._btnEnablePayin)
        Me._panComandi.Controls.Add(Me._btnDeposita)
        Me._panComandi.Controls.Add(Me._btnDisablePayin)
        Me._panComandi.Controls.Add(Me._lblDeposita)
        Me._panComandi.Controls.Add(Me._lblDispensa)
        Me._panComandi.Location = New System.Drawing.Point(316, 102)
        Me._panComandi.Name = "_panComandi"
        Me._panComandi.Size = New System.Drawing.Size(569, 247)
        Me._panComandi.TabIndex = 203
        '
        '_lblComandi
        '
        Me._lblComandi.ForeColor = System.Drawing.Color.Black
        Me._lblComandi.Location = New System.Drawing.Point(13, 6)
        Me._lblComandi.Name = "_lblComandi"
        Me._lblComandi.Size = New System.Drawing.Size(276, 13)
        Me._lblComandi.TabIndex = 202
        Me._lblComandi.Text = "COMANDI"
        '
        '_btnReset
        '
        Me._btnReset.BackColor = System.Drawing.SystemColors.Control
        Me._btnReset.ForeColor = System.Drawing.Color.Black
        Me._btnReset.Location = New System.Drawing.Point(16, 34)
        Me._btnReset.Name = "_btnReset"
        Me._btnReset.Size = New System.Drawing.Size(180, 25)
        Me._btnReset.TabIndex = 164
        Me._btnReset.Text = "RESET"
        Me._btnReset.UseVisualStyleBackColor = True
        '
        '_txtAmountDue
        '
        Me._txtAmountDue.AcceptsReturn = True
        Me._txtAmountDue.BackColor = System.Drawing.SystemColors.Window
        Me._txtAmountDue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAmountDue.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAmountDue.Location = New System.Drawing.Point(201, 161)
        Me._txtAmountDue.MaxLength = 0
        Me._txtAmountDue.Name = "_txtAmountDue"
        Me._txtAmountDue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAmountDue.Size = New System.Drawing.Size(81, 20)
        Me._txtAmountDue.TabIndex = 172
        Me._txtAmountDue.Text = "0"
        '
        '_btnAmountDue
        '
        Me._btnAmountDue.BackColor = System.Drawing.SystemColors.Control
        Me._btnAmountDue.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAmountDue.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnAmountDue.Location = New System.Drawing.Point(16, 158)
        Me._btnAmountDue.Name = "_btnAmountDue"
        Me._btnAmountDue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAmountDue.Size = New System.Drawing.Size(180, 25)
        Me._btnAmountDue.TabIndex = 173
        Me._btnAmountDue.Text = "IMPORTO DOVUTO"
        Me._btnAmountDue.UseVisualStyleBackColor = True
        '
        '_btnRegretAll
        '
        Me._btnRegretAll.BackColor = System.Drawing.SystemColors.Control
        Me._btnRegretAll.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnRegretAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnRegretAll.Location = New System.Drawing.Point(373, 157)
        Me._btnRegretAll.Name = "_btnRegretAll"
        Me._btnRegretAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnRegretAll.Size = New System.Drawing.Size(180, 25)
        Me._btnRegretAll.TabIndex = 196
        Me._btnRegretAll.Text = "RESTITUISCI TUTTO"
        Me._btnRegretAll.UseVisualStyleBackColor = True
        '
        '_btnRegretNote
        '
        Me._btnRegretNote.BackColor = System.Drawing.SystemColors.Control
        Me._btnRegretNote.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnRegretNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnRegretNote.Location = New System.Drawing.Point(373, 127)
        Me._btnRegretNote.Name = "_btnRegretNote"
        Me._btnRegretNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnRegretNote.Size = New System.Drawing.Size(180, 25)
        Me._btnRegretNote.TabIndex = 195
        Me._btnRegretNote.Text = "RESTITUISCI BANCONOTE"
        Me._btnRegretNote.UseVisualStyleBackColor = True
        '
        '_btnChange
        '
        Me._btnChange.BackColor = System.Drawing.SystemColors.Control
        Me._btnChange.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnChange.Location = New System.Drawing.Point(373, 96)
        Me._btnChange.Name = "_btnChange"
        Me._btnChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnChange.Size = New System.Drawing.Size(180, 25)
        Me._btnChange.TabIndex = 194
        Me._btnChange.Text = "CAMBIA"
        Me._btnChange.UseVisualStyleBackColor = True
        '
        '_btnAskPayout
        '
        Me._btnAskPayout.BackColor = System.Drawing.SystemColors.Control
        Me._btnAskPayout.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAskPayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnAskPayout.Location = New System.Drawing.Point(16, 127)
        Me._btnAskPayout.Name = "_btnAskPayout"
        Me._btnAskPayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAskPayout.Size = New System.Drawing.Size(180, 25)
        Me._btnAskPayout.TabIndex = 193
        Me._btnAskPayout.Text = "VERIFICA DISPENSA"
        Me._btnAskPayout.UseVisualStyleBackColor = True
        '
        '_btnPayout
        '
        Me._btnPayout.BackColor = System.Drawing.SystemColors.Control
        Me._btnPayout.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnPayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnPayout.Location = New System.Drawing.Point(16, 200)
        Me._btnPayout.Name = "_btnPayout"
        Me._btnPayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnPayout.Size = New System.Drawing.Size(180, 25)
        Me._btnPayout.TabIndex = 179
        Me._btnPayout.Text = "DISPENSA / DEPOSITA"
        Me._btnPayout.UseVisualStyleBackColor = True
        '
        '_txtDispensaVerifica
        '
        Me._txtDispensaVerifica.AcceptsReturn = True
        Me._txtDispensaVerifica.BackColor = System.Drawing.SystemColors.Window
        Me._txtDispensaVerifica.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDispensaVerifica.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDispensaVerifica.Location = New System.Drawing.Point(201, 130)
        Me._txtDispensaVerifica.MaxLength = 0
        Me._txtDispensaVerifica.Name = "_txtDispensaVerifica"
        Me._txtDispensaVerifica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDispensaVerifica.Size = New System.Drawing.Size(81, 20)
        Me._txtDispensaVerifica.TabIndex = 191
        Me._txtDispensaVerifica.Text = "0"
        '
        '_txtPayoutAmountDispense
        '
        Me._txtPayoutAmountDispense.AcceptsReturn = True
        Me._txtPayoutAmountDispense.BackColor = System.Drawing.SystemColors.Window
        Me._txtPayoutAmountDispense.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPayoutAmountDispense.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPayoutAmountDispense.Location = New System.Drawing.Point(202, 203)
        Me._txtPayoutAmountDispense.MaxLength = 0
        Me._txtPayoutAmountDispense.Name = "_txtPayoutAmountDispense"
        Me._txtPayoutAmountDispense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPayoutAmountDispense.Size = New System.Drawing.Size(81, 20)
        Me._txtPayoutAmountDispense.TabIndex = 180
        Me._txtPayoutAmountDispense.Text = "0"
        '
        '_txtDispensa
        '
        Me._txtDispensa.AcceptsReturn = True
        Me._txtDispensa.BackColor = System.Drawing.SystemColors.Window
        Me._txtDispensa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDispensa.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDispensa.Location = New System.Drawing.Point(202, 99)
        Me._txtDispensa.MaxLength = 0
        Me._txtDispensa.Name = "_txtDispensa"
        Me._txtDispensa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDispensa.Size = New System.Drawing.Size(81, 20)
        Me._txtDispensa.TabIndex = 190
        Me._txtDispensa.Text = "0"
        '
        '_txtPayoutAmountDeposit
        '
        Me._txtPayoutAmountDeposit.AcceptsReturn = True
        Me._txtPayoutAmountDeposit.BackColor = System.Drawing.SystemColors.Window
        Me._txtPayoutAmountDeposit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPayoutAmountDeposit.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPayoutAmountDeposit.Location = New System.Drawing.Point(290, 203)
        Me._txtPayoutAmountDeposit.MaxLength = 0
        Me._txtPayoutAmountDeposit.Name = "_txtPayoutAmountDeposit"
        Me._txtPayoutAmountDeposit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPayoutAmountDeposit.Size = New System.Drawing.Size(81, 20)
        Me._txtPayoutAmountDeposit.TabIndex = 181
        Me._txtPayoutAmountDeposit.Text = "0"
        '
        '_btnDispensa
        '
        Me._btnDispensa.BackColor = System.Drawing.SystemColors.Control
        Me._btnDispensa.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnDispensa.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnDispensa.Location = New System.Drawing.Point(16, 96)
        Me._btnDispensa.Name = "_btnDispensa"
        Me._btnDispensa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnDispensa.Size = New System.Drawing.Size(180, 25)
        Me._btnDispensa.TabIndex = 189
        Me._btnDispensa.Text = "DISPENSA"
        Me._btnDispensa.UseVisualStyleBackColor = True
        '
        '_btnEnablePayin
        '
        Me._btnEnablePayin.BackColor = System.Drawing.SystemColors.Control
        Me._btnEnablePayin.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnEnablePayin.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnEnablePayin.Location = New System.Drawing.Point(202, 34)
        Me._btnEnablePayin.Name = "_btnEnablePayin"
        Me._btnEnablePayin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnEnablePayin.Size = New System.Drawing.Size(167, 25)
        Me._btnEnablePayin.TabIndex = 186
        Me._btnEnablePayin.Text = "ABILITA PAYIN"
        Me._btnEnablePayin.UseVisualStyleBackColor = True
        '
        '_btnDeposita
        '
        Me._btnDeposita.BackColor = System.Drawing.SystemColors.Control
        Me._btnDeposita.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnDeposita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnDeposita.Location = New System.Drawing.Point(16, 65)
        Me._btnDeposita.Name = "_btnDeposita"
        Me._btnDeposita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnDeposita.Size = New System.Drawing.Size(180, 25)
        Me._btnDeposita.TabIndex = 188
        Me._btnDeposita.Text = "DEPOSITA"
        Me._btnDeposita.UseVisualStyleBackColor = True
        '
        '_btnDisablePayin
        '
        Me._btnDisablePayin.BackColor = System.Drawing.SystemColors.Control
        Me._btnDisablePayin.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnDisablePayin.ForeColor = System.Drawing.SystemColors.ControlText
        Me._btnDisablePayin.Location = New System.Drawing.Point(373, 34)
        Me._btnDisablePayin.Name = "_btnDisablePayin"
        Me._btnDisablePayin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnDisablePayin.Size = New System.Drawing.Size(180, 25)
        Me._btnDisablePayin.TabIndex = 187
        Me._btnDisablePayin.Text = "DISABILITA PAYIN"
        Me._btnDisablePayin.UseVisualStyleBackColor = True
        '
        '_lblDeposita
        '
        Me._lblDeposita.AutoSize = True
        Me._lblDeposita.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblDeposita.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDeposita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDeposita.Location = New System.Drawing.Point(290, 190)
        Me._lblDeposita.Name = "_lblDeposita"
        Me._lblDeposita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDeposita.Size = New System.Drawing.Size(49, 13)
        Me._lblDeposita.TabIndex = 184
        Me._lblDeposita.Text = "Deposita"
        '
        '_lblDispensa
        '
        Me._lblDispensa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lblDispensa.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDispensa.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDispensa.Location = New System.Drawing.Point(202, 190)
        Me._lblDispensa.Name = "_lblDispensa"
        Me._lblDispensa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDispensa.Size = New System.Drawing.Size(57, 17)
        Me._lblDispensa.TabIndex = 185
        Me._lblDispensa.Text = "Dispensa"
        '
        '_lblVers
        '
        Me._lblVers.AutoSize = True
        Me._lblVers.BackColor = System.Drawing.Color.White
        Me._lblVers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVers.ForeColor = System.Drawing.Color.Blue
        Me._lblVers.Location = New System.Drawing.Point(186, 18)
        Me._lblVers.Name = "_lblVers"
        Me._lblVers.Size = New System.Drawing.Size(36, 13)
        Me._lblVers.TabIndex = 220
        Me._lblVers.Text = "v 1.1"
        '
        'B066_DispositivoCashGuard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(893, 734)
        Me.Controls.Add(Me._lblVers)
        Me.Controls.Add(Me._panComandi)
        Me.Controls.Add(Me._lblTransactionID)
        Me.Controls.Add(Me._txtTransactId)
        Me.Controls.Add(Me._lblRestAmount)
        Me.Controls.Add(Me._txtRestAmount)
        Me.Controls.Add(Me._panRisposteEventi)
        Me.Controls.Add(Me._panImpostazioni)
        Me.Controls.Add(Me._lblSTATO)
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
        Me._panImpostazioni.ResumeLayout(False)
        Me._panImpostazioni.PerformLayout()
        Me._panRisposteEventi.ResumeLayout(False)
        Me._panRisposteEventi.PerformLayout()
        Me._panComandi.ResumeLayout(False)
        Me._panComandi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
