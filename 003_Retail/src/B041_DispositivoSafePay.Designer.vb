<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B041_DispositivoSafePay
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B041_DispositivoSafePay))
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._lblOUTPUT = New System.Windows.Forms.Label()
        Me._lsbMsg = New System.Windows.Forms.ListBox()
        Me._lbl_DepositAmount = New System.Windows.Forms.Label()
        Me._btnCambioMoneta = New System.Windows.Forms.Button()
        Me._btn_CCC_OpenCover = New System.Windows.Forms.Button()
        Me._btnCARICOSafePay = New System.Windows.Forms.Button()
        Me._btnPRELIEVOSafePay = New System.Windows.Forms.Button()
        Me._btnUSCITACONTANTE = New System.Windows.Forms.Button()
        Me._btnINGRESSOCONTANTE = New System.Windows.Forms.Button()
        Me._btn_CCC_SetCassetteState = New System.Windows.Forms.Button()
        Me._btn_CCC_GetCashCount = New System.Windows.Forms.Button()
        Me._btn_CCC_NoteTransfer_DT0 = New System.Windows.Forms.Button()
        Me._lblERR = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._btn_RESTITUISCI_DEPOSITO = New System.Windows.Forms.Button()
        Me._btn_CCC_NoteTransfer_DTB = New System.Windows.Forms.Button()
        Me._btn_CCC_NoteTransfer_DTW = New System.Windows.Forms.Button()
        Me._btnCHECK_CALL = New System.Windows.Forms.Button()
        Me._btnPANIC_MODE = New System.Windows.Forms.Button()
        Me._trackBarPANIC = New System.Windows.Forms.TrackBar()
        Me._timerPANIC = New System.Windows.Forms.Timer(Me.components)
        Me._timerFLASH = New System.Windows.Forms.Timer(Me.components)
        Me._progressBar = New System.Windows.Forms.ProgressBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._trackBarPANIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(574, 380)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 16
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_lblOUTPUT
        '
        Me._lblOUTPUT.BackColor = System.Drawing.Color.White
        Me._lblOUTPUT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOUTPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOUTPUT.ForeColor = System.Drawing.Color.Black
        Me._lblOUTPUT.Location = New System.Drawing.Point(12, 351)
        Me._lblOUTPUT.Name = "_lblOUTPUT"
        Me._lblOUTPUT.Size = New System.Drawing.Size(642, 24)
        Me._lblOUTPUT.TabIndex = 15
        Me._lblOUTPUT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblOUTPUT.Visible = False
        '
        '_lsbMsg
        '
        Me._lsbMsg.BackColor = System.Drawing.Color.White
        Me._lsbMsg.ForeColor = System.Drawing.Color.Black
        Me._lsbMsg.FormattingEnabled = True
        Me._lsbMsg.Location = New System.Drawing.Point(356, 74)
        Me._lsbMsg.Name = "_lsbMsg"
        Me._lsbMsg.Size = New System.Drawing.Size(297, 225)
        Me._lsbMsg.TabIndex = 14
        '
        '_lbl_DepositAmount
        '
        Me._lbl_DepositAmount.BackColor = System.Drawing.Color.Blue
        Me._lbl_DepositAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_DepositAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lbl_DepositAmount.ForeColor = System.Drawing.Color.White
        Me._lbl_DepositAmount.Location = New System.Drawing.Point(356, 9)
        Me._lbl_DepositAmount.Name = "_lbl_DepositAmount"
        Me._lbl_DepositAmount.Size = New System.Drawing.Size(297, 41)
        Me._lbl_DepositAmount.TabIndex = 13
        Me._lbl_DepositAmount.Text = "SafePay"
        Me._lbl_DepositAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnCambioMoneta
        '
        Me._btnCambioMoneta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btnCambioMoneta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCambioMoneta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnCambioMoneta.Location = New System.Drawing.Point(48, 174)
        Me._btnCambioMoneta.Name = "_btnCambioMoneta"
        Me._btnCambioMoneta.Size = New System.Drawing.Size(160, 27)
        Me._btnCambioMoneta.TabIndex = 6
        Me._btnCambioMoneta.Text = "CAMBIO MONETA"
        Me._btnCambioMoneta.UseVisualStyleBackColor = False
        Me._btnCambioMoneta.Visible = False
        '
        '_btn_CCC_OpenCover
        '
        Me._btn_CCC_OpenCover.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_OpenCover.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_OpenCover.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_OpenCover.Location = New System.Drawing.Point(12, 213)
        Me._btn_CCC_OpenCover.Name = "_btn_CCC_OpenCover"
        Me._btn_CCC_OpenCover.Size = New System.Drawing.Size(160, 40)
        Me._btn_CCC_OpenCover.TabIndex = 7
        Me._btn_CCC_OpenCover.Text = "APERTURA COPERCHIO"
        Me._btn_CCC_OpenCover.UseVisualStyleBackColor = False
        '
        '_btnCARICOSafePay
        '
        Me._btnCARICOSafePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCARICOSafePay.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCARICOSafePay.ForeColor = System.Drawing.Color.Maroon
        Me._btnCARICOSafePay.Location = New System.Drawing.Point(181, 120)
        Me._btnCARICOSafePay.Name = "_btnCARICOSafePay"
        Me._btnCARICOSafePay.Size = New System.Drawing.Size(160, 40)
        Me._btnCARICOSafePay.TabIndex = 4
        Me._btnCARICOSafePay.Text = "CARICO SafePay"
        Me._btnCARICOSafePay.UseVisualStyleBackColor = False
        '
        '_btnPRELIEVOSafePay
        '
        Me._btnPRELIEVOSafePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnPRELIEVOSafePay.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPRELIEVOSafePay.ForeColor = System.Drawing.Color.Maroon
        Me._btnPRELIEVOSafePay.Location = New System.Drawing.Point(12, 120)
        Me._btnPRELIEVOSafePay.Name = "_btnPRELIEVOSafePay"
        Me._btnPRELIEVOSafePay.Size = New System.Drawing.Size(160, 40)
        Me._btnPRELIEVOSafePay.TabIndex = 3
        Me._btnPRELIEVOSafePay.Text = "PRELIEVO SafePay"
        Me._btnPRELIEVOSafePay.UseVisualStyleBackColor = False
        '
        '_btnUSCITACONTANTE
        '
        Me._btnUSCITACONTANTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnUSCITACONTANTE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnUSCITACONTANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnUSCITACONTANTE.Location = New System.Drawing.Point(12, 74)
        Me._btnUSCITACONTANTE.Name = "_btnUSCITACONTANTE"
        Me._btnUSCITACONTANTE.Size = New System.Drawing.Size(160, 40)
        Me._btnUSCITACONTANTE.TabIndex = 1
        Me._btnUSCITACONTANTE.Text = "USCITA CONTANTE"
        Me._btnUSCITACONTANTE.UseVisualStyleBackColor = False
        '
        '_btnINGRESSOCONTANTE
        '
        Me._btnINGRESSOCONTANTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnINGRESSOCONTANTE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnINGRESSOCONTANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnINGRESSOCONTANTE.Location = New System.Drawing.Point(181, 74)
        Me._btnINGRESSOCONTANTE.Name = "_btnINGRESSOCONTANTE"
        Me._btnINGRESSOCONTANTE.Size = New System.Drawing.Size(160, 40)
        Me._btnINGRESSOCONTANTE.TabIndex = 2
        Me._btnINGRESSOCONTANTE.Text = "ENTRATA CONTANTE"
        Me._btnINGRESSOCONTANTE.UseVisualStyleBackColor = False
        '
        '_btn_CCC_SetCassetteState
        '
        Me._btn_CCC_SetCassetteState.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_SetCassetteState.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_SetCassetteState.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_SetCassetteState.Location = New System.Drawing.Point(181, 213)
        Me._btn_CCC_SetCassetteState.Name = "_btn_CCC_SetCassetteState"
        Me._btn_CCC_SetCassetteState.Size = New System.Drawing.Size(160, 40)
        Me._btn_CCC_SetCassetteState.TabIndex = 8
        Me._btn_CCC_SetCassetteState.Text = "RILASCIO CASSETTO"
        Me._btn_CCC_SetCassetteState.UseVisualStyleBackColor = False
        '
        '_btn_CCC_GetCashCount
        '
        Me._btn_CCC_GetCashCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btn_CCC_GetCashCount.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_GetCashCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btn_CCC_GetCashCount.Location = New System.Drawing.Point(12, 167)
        Me._btn_CCC_GetCashCount.Name = "_btn_CCC_GetCashCount"
        Me._btn_CCC_GetCashCount.Size = New System.Drawing.Size(329, 40)
        Me._btn_CCC_GetCashCount.TabIndex = 5
        Me._btn_CCC_GetCashCount.Text = "TOTALI"
        Me._btn_CCC_GetCashCount.UseVisualStyleBackColor = False
        '
        '_btn_CCC_NoteTransfer_DT0
        '
        Me._btn_CCC_NoteTransfer_DT0.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_NoteTransfer_DT0.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_NoteTransfer_DT0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_CCC_NoteTransfer_DT0.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_NoteTransfer_DT0.Location = New System.Drawing.Point(12, 305)
        Me._btn_CCC_NoteTransfer_DT0.Name = "_btn_CCC_NoteTransfer_DT0"
        Me._btn_CCC_NoteTransfer_DT0.Size = New System.Drawing.Size(106, 40)
        Me._btn_CCC_NoteTransfer_DT0.TabIndex = 10
        Me._btn_CCC_NoteTransfer_DT0.Text = "SCARICA COMPLETAMENTE"
        Me._btn_CCC_NoteTransfer_DT0.UseVisualStyleBackColor = False
        '
        '_lblERR
        '
        Me._lblERR.BackColor = System.Drawing.Color.Red
        Me._lblERR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblERR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblERR.ForeColor = System.Drawing.Color.White
        Me._lblERR.Location = New System.Drawing.Point(235, 9)
        Me._lblERR.Name = "_lblERR"
        Me._lblERR.Size = New System.Drawing.Size(106, 41)
        Me._lblERR.TabIndex = 0
        Me._lblERR.Text = "00"
        Me._lblERR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblERR.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 41)
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        '_btn_RESTITUISCI_DEPOSITO
        '
        Me._btn_RESTITUISCI_DEPOSITO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btn_RESTITUISCI_DEPOSITO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_RESTITUISCI_DEPOSITO.ForeColor = System.Drawing.Color.Maroon
        Me._btn_RESTITUISCI_DEPOSITO.Location = New System.Drawing.Point(12, 259)
        Me._btn_RESTITUISCI_DEPOSITO.Name = "_btn_RESTITUISCI_DEPOSITO"
        Me._btn_RESTITUISCI_DEPOSITO.Size = New System.Drawing.Size(329, 40)
        Me._btn_RESTITUISCI_DEPOSITO.TabIndex = 9
        Me._btn_RESTITUISCI_DEPOSITO.Text = "RESTITUZIONE DEPOSITO"
        Me._btn_RESTITUISCI_DEPOSITO.UseVisualStyleBackColor = False
        '
        '_btn_CCC_NoteTransfer_DTB
        '
        Me._btn_CCC_NoteTransfer_DTB.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_NoteTransfer_DTB.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_NoteTransfer_DTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_CCC_NoteTransfer_DTB.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_NoteTransfer_DTB.Location = New System.Drawing.Point(123, 305)
        Me._btn_CCC_NoteTransfer_DTB.Name = "_btn_CCC_NoteTransfer_DTB"
        Me._btn_CCC_NoteTransfer_DTB.Size = New System.Drawing.Size(107, 40)
        Me._btn_CCC_NoteTransfer_DTB.TabIndex = 11
        Me._btn_CCC_NoteTransfer_DTB.Text = "SCARICA A LIVELLO BASE"
        Me._btn_CCC_NoteTransfer_DTB.UseVisualStyleBackColor = False
        '
        '_btn_CCC_NoteTransfer_DTW
        '
        Me._btn_CCC_NoteTransfer_DTW.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_NoteTransfer_DTW.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_NoteTransfer_DTW.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn_CCC_NoteTransfer_DTW.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_NoteTransfer_DTW.Location = New System.Drawing.Point(235, 305)
        Me._btn_CCC_NoteTransfer_DTW.Name = "_btn_CCC_NoteTransfer_DTW"
        Me._btn_CCC_NoteTransfer_DTW.Size = New System.Drawing.Size(106, 40)
        Me._btn_CCC_NoteTransfer_DTW.TabIndex = 12
        Me._btn_CCC_NoteTransfer_DTW.Text = "SCARICA A LIVELLO LAVORO"
        Me._btn_CCC_NoteTransfer_DTW.UseVisualStyleBackColor = False
        '
        '_btnCHECK_CALL
        '
        Me._btnCHECK_CALL.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCHECK_CALL.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCHECK_CALL.ForeColor = System.Drawing.Color.Blue
        Me._btnCHECK_CALL.Location = New System.Drawing.Point(356, 305)
        Me._btnCHECK_CALL.Name = "_btnCHECK_CALL"
        Me._btnCHECK_CALL.Size = New System.Drawing.Size(79, 40)
        Me._btnCHECK_CALL.TabIndex = 82
        Me._btnCHECK_CALL.Text = "TEST"
        Me._btnCHECK_CALL.UseVisualStyleBackColor = False
        '
        '_btnPANIC_MODE
        '
        Me._btnPANIC_MODE.BackColor = System.Drawing.Color.Yellow
        Me._btnPANIC_MODE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPANIC_MODE.ForeColor = System.Drawing.Color.Black
        Me._btnPANIC_MODE.Location = New System.Drawing.Point(123, 380)
        Me._btnPANIC_MODE.Name = "_btnPANIC_MODE"
        Me._btnPANIC_MODE.Size = New System.Drawing.Size(107, 40)
        Me._btnPANIC_MODE.TabIndex = 84
        Me._btnPANIC_MODE.Text = "PANIC MODE"
        Me._btnPANIC_MODE.UseVisualStyleBackColor = False
        Me._btnPANIC_MODE.Visible = False
        '
        '_trackBarPANIC
        '
        Me._trackBarPANIC.AutoSize = False
        Me._trackBarPANIC.Location = New System.Drawing.Point(12, 380)
        Me._trackBarPANIC.Maximum = 5000
        Me._trackBarPANIC.Name = "_trackBarPANIC"
        Me._trackBarPANIC.Size = New System.Drawing.Size(104, 40)
        Me._trackBarPANIC.TabIndex = 85
        Me._trackBarPANIC.TickFrequency = 0
        Me._trackBarPANIC.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        '_timerPANIC
        '
        Me._timerPANIC.Enabled = True
        Me._timerPANIC.Interval = 1
        '
        '_timerFLASH
        '
        Me._timerFLASH.Enabled = True
        Me._timerFLASH.Interval = 300
        '
        '_progressBar
        '
        Me._progressBar.Location = New System.Drawing.Point(441, 313)
        Me._progressBar.Maximum = 200
        Me._progressBar.Name = "_progressBar"
        Me._progressBar.Size = New System.Drawing.Size(213, 23)
        Me._progressBar.TabIndex = 86
        Me._progressBar.Visible = False
        '
        'B041_DispositivoSafePay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(666, 432)
        Me.Controls.Add(Me._btnPANIC_MODE)
        Me.Controls.Add(Me._trackBarPANIC)
        Me.Controls.Add(Me._btnCHECK_CALL)
        Me.Controls.Add(Me._btn_CCC_NoteTransfer_DTW)
        Me.Controls.Add(Me._btn_CCC_NoteTransfer_DTB)
        Me.Controls.Add(Me._btn_RESTITUISCI_DEPOSITO)
        Me.Controls.Add(Me._lblERR)
        Me.Controls.Add(Me._lblOUTPUT)
        Me.Controls.Add(Me._btn_CCC_NoteTransfer_DT0)
        Me.Controls.Add(Me._btn_CCC_GetCashCount)
        Me.Controls.Add(Me._btn_CCC_SetCassetteState)
        Me.Controls.Add(Me._btnUSCITACONTANTE)
        Me.Controls.Add(Me._btnINGRESSOCONTANTE)
        Me.Controls.Add(Me._btnCARICOSafePay)
        Me.Controls.Add(Me._btnPRELIEVOSafePay)
        Me.Controls.Add(Me._btn_CCC_OpenCover)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me._btnCambioMoneta)
        Me.Controls.Add(Me._lsbMsg)
        Me.Controls.Add(Me._lbl_DepositAmount)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._progressBar)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B041_DispositivoSafePay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._trackBarPANIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _lblOUTPUT As System.Windows.Forms.Label
    Friend WithEvents _lsbMsg As System.Windows.Forms.ListBox
    Friend WithEvents _lbl_DepositAmount As System.Windows.Forms.Label
    Friend WithEvents _btnCambioMoneta As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _btn_CCC_OpenCover As System.Windows.Forms.Button
    Friend WithEvents _btnCARICOSafePay As System.Windows.Forms.Button
    Friend WithEvents _btnPRELIEVOSafePay As System.Windows.Forms.Button
    Friend WithEvents _btnUSCITACONTANTE As System.Windows.Forms.Button
    Friend WithEvents _btnINGRESSOCONTANTE As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_SetCassetteState As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_GetCashCount As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_NoteTransfer_DT0 As System.Windows.Forms.Button
    Friend WithEvents _lblERR As System.Windows.Forms.Label
    Friend WithEvents _btn_RESTITUISCI_DEPOSITO As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_NoteTransfer_DTB As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_NoteTransfer_DTW As System.Windows.Forms.Button
    Friend WithEvents _btnCHECK_CALL As System.Windows.Forms.Button
    Friend WithEvents _btnPANIC_MODE As System.Windows.Forms.Button
    Friend WithEvents _trackBarPANIC As System.Windows.Forms.TrackBar
    Friend WithEvents _timerPANIC As System.Windows.Forms.Timer
    Friend WithEvents _timerFLASH As System.Windows.Forms.Timer
    Friend WithEvents _progressBar As System.Windows.Forms.ProgressBar
End Class
