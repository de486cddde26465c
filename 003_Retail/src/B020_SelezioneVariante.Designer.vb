<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B020_SelezioneVariante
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._lblDescrizione = New System.Windows.Forms.Label()
        Me._txtInsertOnFly = New System.Windows.Forms.TextBox()
        Me._btnKeyboard = New System.Windows.Forms.Button()
        Me._btnN = New System.Windows.Forms.Button()
        Me._btn1G = New System.Windows.Forms.Button()
        Me._btnO = New System.Windows.Forms.Button()
        Me._btnP = New System.Windows.Forms.Button()
        Me._btnQ = New System.Windows.Forms.Button()
        Me._btnR = New System.Windows.Forms.Button()
        Me._btnW = New System.Windows.Forms.Button()
        Me._btnV = New System.Windows.Forms.Button()
        Me._btnU = New System.Windows.Forms.Button()
        Me._btnT = New System.Windows.Forms.Button()
        Me._btnS = New System.Windows.Forms.Button()
        Me._btnZ = New System.Windows.Forms.Button()
        Me._btnY = New System.Windows.Forms.Button()
        Me._btnX = New System.Windows.Forms.Button()
        Me._btnM = New System.Windows.Forms.Button()
        Me._btnL = New System.Windows.Forms.Button()
        Me._btnK = New System.Windows.Forms.Button()
        Me._btnJ = New System.Windows.Forms.Button()
        Me._btnI = New System.Windows.Forms.Button()
        Me._btnH = New System.Windows.Forms.Button()
        Me._btnG = New System.Windows.Forms.Button()
        Me._btnF = New System.Windows.Forms.Button()
        Me._btnE = New System.Windows.Forms.Button()
        Me._btnD = New System.Windows.Forms.Button()
        Me._btnC = New System.Windows.Forms.Button()
        Me._btnB = New System.Windows.Forms.Button()
        Me._btnA = New System.Windows.Forms.Button()
        Me._btn2G = New System.Windows.Forms.Button()
        Me._btn3G = New System.Windows.Forms.Button()
        Me._dgvVarianti = New System.Windows.Forms.DataGridView()
        Me.SENZA = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me._dgvVarianti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(357, 522)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 2
        Me._bnAnnulla.Text = "CHIUDI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.BackColor = System.Drawing.Color.Blue
        Me._lblDescrizione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescrizione.ForeColor = System.Drawing.Color.White
        Me._lblDescrizione.Location = New System.Drawing.Point(1, -18)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(427, 150)
        Me._lblDescrizione.TabIndex = 3
        Me._lblDescrizione.Text = "ANTEPRIMA DESCRIZIONE CON VARIANTI"
        '
        '_txtInsertOnFly
        '
        Me._txtInsertOnFly.Location = New System.Drawing.Point(79, 527)
        Me._txtInsertOnFly.Name = "_txtInsertOnFly"
        Me._txtInsertOnFly.Size = New System.Drawing.Size(272, 20)
        Me._txtInsertOnFly.TabIndex = 0
        '
        '_btnKeyboard
        '
        Me._btnKeyboard.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnKeyboard.ForeColor = System.Drawing.Color.White
        Me._btnKeyboard.Location = New System.Drawing.Point(1, 522)
        Me._btnKeyboard.Name = "_btnKeyboard"
        Me._btnKeyboard.Size = New System.Drawing.Size(72, 32)
        Me._btnKeyboard.TabIndex = 5
        Me._btnKeyboard.Text = "TASTIERA"
        Me._btnKeyboard.UseVisualStyleBackColor = False
        '
        '_btnN
        '
        Me._btnN.BackColor = System.Drawing.Color.White
        Me._btnN.ForeColor = System.Drawing.Color.Black
        Me._btnN.Location = New System.Drawing.Point(7, 486)
        Me._btnN.Name = "_btnN"
        Me._btnN.Size = New System.Drawing.Size(33, 32)
        Me._btnN.TabIndex = 6
        Me._btnN.Text = "N"
        Me._btnN.UseVisualStyleBackColor = False
        '
        '_btn1G
        '
        Me._btn1G.BackColor = System.Drawing.Color.Red
        Me._btn1G.ForeColor = System.Drawing.Color.White
        Me._btn1G.Location = New System.Drawing.Point(2, 419)
        Me._btn1G.Name = "_btn1G"
        Me._btn1G.Size = New System.Drawing.Size(151, 32)
        Me._btn1G.TabIndex = 7
        Me._btn1G.Text = "A - I"
        Me._btn1G.UseVisualStyleBackColor = False
        '
        '_btnO
        '
        Me._btnO.BackColor = System.Drawing.Color.White
        Me._btnO.ForeColor = System.Drawing.Color.Black
        Me._btnO.Location = New System.Drawing.Point(39, 486)
        Me._btnO.Name = "_btnO"
        Me._btnO.Size = New System.Drawing.Size(33, 32)
        Me._btnO.TabIndex = 8
        Me._btnO.Text = "O"
        Me._btnO.UseVisualStyleBackColor = False
        '
        '_btnP
        '
        Me._btnP.BackColor = System.Drawing.Color.White
        Me._btnP.ForeColor = System.Drawing.Color.Black
        Me._btnP.Location = New System.Drawing.Point(71, 486)
        Me._btnP.Name = "_btnP"
        Me._btnP.Size = New System.Drawing.Size(33, 32)
        Me._btnP.TabIndex = 9
        Me._btnP.Text = "P"
        Me._btnP.UseVisualStyleBackColor = False
        '
        '_btnQ
        '
        Me._btnQ.BackColor = System.Drawing.Color.White
        Me._btnQ.ForeColor = System.Drawing.Color.Black
        Me._btnQ.Location = New System.Drawing.Point(103, 486)
        Me._btnQ.Name = "_btnQ"
        Me._btnQ.Size = New System.Drawing.Size(33, 32)
        Me._btnQ.TabIndex = 10
        Me._btnQ.Text = "Q"
        Me._btnQ.UseVisualStyleBackColor = False
        '
        '_btnR
        '
        Me._btnR.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnR.ForeColor = System.Drawing.Color.White
        Me._btnR.Location = New System.Drawing.Point(135, 486)
        Me._btnR.Name = "_btnR"
        Me._btnR.Size = New System.Drawing.Size(33, 32)
        Me._btnR.TabIndex = 11
        Me._btnR.Text = "R"
        Me._btnR.UseVisualStyleBackColor = False
        '
        '_btnW
        '
        Me._btnW.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnW.ForeColor = System.Drawing.Color.White
        Me._btnW.Location = New System.Drawing.Point(295, 486)
        Me._btnW.Name = "_btnW"
        Me._btnW.Size = New System.Drawing.Size(33, 32)
        Me._btnW.TabIndex = 16
        Me._btnW.Text = "W"
        Me._btnW.UseVisualStyleBackColor = False
        '
        '_btnV
        '
        Me._btnV.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnV.ForeColor = System.Drawing.Color.White
        Me._btnV.Location = New System.Drawing.Point(263, 486)
        Me._btnV.Name = "_btnV"
        Me._btnV.Size = New System.Drawing.Size(33, 32)
        Me._btnV.TabIndex = 15
        Me._btnV.Text = "V"
        Me._btnV.UseVisualStyleBackColor = False
        '
        '_btnU
        '
        Me._btnU.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnU.ForeColor = System.Drawing.Color.White
        Me._btnU.Location = New System.Drawing.Point(231, 486)
        Me._btnU.Name = "_btnU"
        Me._btnU.Size = New System.Drawing.Size(33, 32)
        Me._btnU.TabIndex = 14
        Me._btnU.Text = "U"
        Me._btnU.UseVisualStyleBackColor = False
        '
        '_btnT
        '
        Me._btnT.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnT.ForeColor = System.Drawing.Color.White
        Me._btnT.Location = New System.Drawing.Point(199, 486)
        Me._btnT.Name = "_btnT"
        Me._btnT.Size = New System.Drawing.Size(33, 32)
        Me._btnT.TabIndex = 13
        Me._btnT.Text = "T"
        Me._btnT.UseVisualStyleBackColor = False
        '
        '_btnS
        '
        Me._btnS.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnS.ForeColor = System.Drawing.Color.White
        Me._btnS.Location = New System.Drawing.Point(167, 486)
        Me._btnS.Name = "_btnS"
        Me._btnS.Size = New System.Drawing.Size(33, 32)
        Me._btnS.TabIndex = 12
        Me._btnS.Text = "S"
        Me._btnS.UseVisualStyleBackColor = False
        '
        '_btnZ
        '
        Me._btnZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnZ.ForeColor = System.Drawing.Color.White
        Me._btnZ.Location = New System.Drawing.Point(391, 486)
        Me._btnZ.Name = "_btnZ"
        Me._btnZ.Size = New System.Drawing.Size(33, 32)
        Me._btnZ.TabIndex = 19
        Me._btnZ.Text = "Z"
        Me._btnZ.UseVisualStyleBackColor = False
        '
        '_btnY
        '
        Me._btnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnY.ForeColor = System.Drawing.Color.White
        Me._btnY.Location = New System.Drawing.Point(359, 486)
        Me._btnY.Name = "_btnY"
        Me._btnY.Size = New System.Drawing.Size(33, 32)
        Me._btnY.TabIndex = 18
        Me._btnY.Text = "Y"
        Me._btnY.UseVisualStyleBackColor = False
        '
        '_btnX
        '
        Me._btnX.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnX.ForeColor = System.Drawing.Color.White
        Me._btnX.Location = New System.Drawing.Point(327, 486)
        Me._btnX.Name = "_btnX"
        Me._btnX.Size = New System.Drawing.Size(33, 32)
        Me._btnX.TabIndex = 17
        Me._btnX.Text = "X"
        Me._btnX.UseVisualStyleBackColor = False
        '
        '_btnM
        '
        Me._btnM.BackColor = System.Drawing.Color.White
        Me._btnM.ForeColor = System.Drawing.Color.Black
        Me._btnM.Location = New System.Drawing.Point(391, 454)
        Me._btnM.Name = "_btnM"
        Me._btnM.Size = New System.Drawing.Size(33, 32)
        Me._btnM.TabIndex = 33
        Me._btnM.Text = "M"
        Me._btnM.UseVisualStyleBackColor = False
        '
        '_btnL
        '
        Me._btnL.BackColor = System.Drawing.Color.White
        Me._btnL.ForeColor = System.Drawing.Color.Black
        Me._btnL.Location = New System.Drawing.Point(359, 454)
        Me._btnL.Name = "_btnL"
        Me._btnL.Size = New System.Drawing.Size(33, 32)
        Me._btnL.TabIndex = 32
        Me._btnL.Text = "L"
        Me._btnL.UseVisualStyleBackColor = False
        '
        '_btnK
        '
        Me._btnK.BackColor = System.Drawing.Color.White
        Me._btnK.ForeColor = System.Drawing.Color.Black
        Me._btnK.Location = New System.Drawing.Point(327, 454)
        Me._btnK.Name = "_btnK"
        Me._btnK.Size = New System.Drawing.Size(33, 32)
        Me._btnK.TabIndex = 31
        Me._btnK.Text = "K"
        Me._btnK.UseVisualStyleBackColor = False
        '
        '_btnJ
        '
        Me._btnJ.BackColor = System.Drawing.Color.White
        Me._btnJ.ForeColor = System.Drawing.Color.Black
        Me._btnJ.Location = New System.Drawing.Point(295, 454)
        Me._btnJ.Name = "_btnJ"
        Me._btnJ.Size = New System.Drawing.Size(33, 32)
        Me._btnJ.TabIndex = 30
        Me._btnJ.Text = "J"
        Me._btnJ.UseVisualStyleBackColor = False
        '
        '_btnI
        '
        Me._btnI.BackColor = System.Drawing.Color.Red
        Me._btnI.ForeColor = System.Drawing.Color.White
        Me._btnI.Location = New System.Drawing.Point(263, 454)
        Me._btnI.Name = "_btnI"
        Me._btnI.Size = New System.Drawing.Size(33, 32)
        Me._btnI.TabIndex = 29
        Me._btnI.Text = "I"
        Me._btnI.UseVisualStyleBackColor = False
        '
        '_btnH
        '
        Me._btnH.BackColor = System.Drawing.Color.Red
        Me._btnH.ForeColor = System.Drawing.Color.White
        Me._btnH.Location = New System.Drawing.Point(231, 454)
        Me._btnH.Name = "_btnH"
        Me._btnH.Size = New System.Drawing.Size(33, 32)
        Me._btnH.TabIndex = 28
        Me._btnH.Text = "H"
        Me._btnH.UseVisualStyleBackColor = False
        '
        '_btnG
        '
        Me._btnG.BackColor = System.Drawing.Color.Red
        Me._btnG.ForeColor = System.Drawing.Color.White
        Me._btnG.Location = New System.Drawing.Point(199, 454)
        Me._btnG.Name = "_btnG"
        Me._btnG.Size = New System.Drawing.Size(33, 32)
        Me._btnG.TabIndex = 27
        Me._btnG.Text = "G"
        Me._btnG.UseVisualStyleBackColor = False
        '
        '_btnF
        '
        Me._btnF.BackColor = System.Drawing.Color.Red
        Me._btnF.ForeColor = System.Drawing.Color.White
        Me._btnF.Location = New System.Drawing.Point(167, 454)
        Me._btnF.Name = "_btnF"
        Me._btnF.Size = New System.Drawing.Size(33, 32)
        Me._btnF.TabIndex = 26
        Me._btnF.Text = "F"
        Me._btnF.UseVisualStyleBackColor = False
        '
        '_btnE
        '
        Me._btnE.BackColor = System.Drawing.Color.Red
        Me._btnE.ForeColor = System.Drawing.Color.White
        Me._btnE.Location = New System.Drawing.Point(135, 454)
        Me._btnE.Name = "_btnE"
        Me._btnE.Size = New System.Drawing.Size(33, 32)
        Me._btnE.TabIndex = 25
        Me._btnE.Text = "E"
        Me._btnE.UseVisualStyleBackColor = False
        '
        '_btnD
        '
        Me._btnD.BackColor = System.Drawing.Color.Red
        Me._btnD.ForeColor = System.Drawing.Color.White
        Me._btnD.Location = New System.Drawing.Point(103, 454)
        Me._btnD.Name = "_btnD"
        Me._btnD.Size = New System.Drawing.Size(33, 32)
        Me._btnD.TabIndex = 24
        Me._btnD.Text = "D"
        Me._btnD.UseVisualStyleBackColor = False
        '
        '_btnC
        '
        Me._btnC.BackColor = System.Drawing.Color.Red
        Me._btnC.ForeColor = System.Drawing.Color.White
        Me._btnC.Location = New System.Drawing.Point(71, 454)
        Me._btnC.Name = "_btnC"
        Me._btnC.Size = New System.Drawing.Size(33, 32)
        Me._btnC.TabIndex = 23
        Me._btnC.Text = "C"
        Me._btnC.UseVisualStyleBackColor = False
        '
        '_btnB
        '
        Me._btnB.BackColor = System.Drawing.Color.Red
        Me._btnB.ForeColor = System.Drawing.Color.White
        Me._btnB.Location = New System.Drawing.Point(39, 454)
        Me._btnB.Name = "_btnB"
        Me._btnB.Size = New System.Drawing.Size(33, 32)
        Me._btnB.TabIndex = 22
        Me._btnB.Text = "B"
        Me._btnB.UseVisualStyleBackColor = False
        '
        '_btnA
        '
        Me._btnA.BackColor = System.Drawing.Color.Red
        Me._btnA.ForeColor = System.Drawing.Color.White
        Me._btnA.Location = New System.Drawing.Point(7, 454)
        Me._btnA.Name = "_btnA"
        Me._btnA.Size = New System.Drawing.Size(33, 32)
        Me._btnA.TabIndex = 21
        Me._btnA.Text = "A"
        Me._btnA.UseVisualStyleBackColor = False
        '
        '_btn2G
        '
        Me._btn2G.BackColor = System.Drawing.Color.White
        Me._btn2G.ForeColor = System.Drawing.Color.Black
        Me._btn2G.Location = New System.Drawing.Point(155, 419)
        Me._btn2G.Name = "_btn2G"
        Me._btn2G.Size = New System.Drawing.Size(122, 32)
        Me._btn2G.TabIndex = 35
        Me._btn2G.Text = "J - Q"
        Me._btn2G.UseVisualStyleBackColor = False
        '
        '_btn3G
        '
        Me._btn3G.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btn3G.ForeColor = System.Drawing.Color.White
        Me._btn3G.Location = New System.Drawing.Point(279, 419)
        Me._btn3G.Name = "_btn3G"
        Me._btn3G.Size = New System.Drawing.Size(150, 32)
        Me._btn3G.TabIndex = 36
        Me._btn3G.Text = "R - Z"
        Me._btn3G.UseVisualStyleBackColor = False
        '
        '_dgvVarianti
        '
        Me._dgvVarianti.AllowUserToAddRows = False
        Me._dgvVarianti.AllowUserToDeleteRows = False
        Me._dgvVarianti.AllowUserToResizeColumns = False
        Me._dgvVarianti.AllowUserToResizeRows = False
        Me._dgvVarianti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvVarianti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvVarianti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvVarianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SENZA, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.POS1, Me.POS2, Me.POS3, Me.POS4})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvVarianti.DefaultCellStyle = DataGridViewCellStyle15
        Me._dgvVarianti.Location = New System.Drawing.Point(2, 135)
        Me._dgvVarianti.Name = "_dgvVarianti"
        Me._dgvVarianti.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvVarianti.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me._dgvVarianti.RowHeadersVisible = False
        Me._dgvVarianti.RowTemplate.Height = 40
        Me._dgvVarianti.RowTemplate.ReadOnly = True
        Me._dgvVarianti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvVarianti.Size = New System.Drawing.Size(426, 282)
        Me._dgvVarianti.TabIndex = 4
        '
        'SENZA
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Red
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.White
        Me.SENZA.DefaultCellStyle = DataGridViewCellStyle13
        Me.SENZA.HeaderText = "SENZA"
        Me.SENZA.Name = "SENZA"
        Me.SENZA.ReadOnly = True
        Me.SENZA.Text = "-"
        Me.SENZA.UseColumnTextForButtonValue = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "VARIANTE"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column1.Width = 180
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "CON"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Text = "+"
        Me.Column2.UseColumnTextForButtonValue = True
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "VARIAZIONE_POS"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "POS"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "VARIAZIONE_NEG"
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "NEG"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "CODVARIANTE"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column5.HeaderText = "CODICE"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'POS1
        '
        Me.POS1.DataPropertyName = "VARIAZIONE_POS_1"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.POS1.DefaultCellStyle = DataGridViewCellStyle7
        Me.POS1.HeaderText = "POS1"
        Me.POS1.Name = "POS1"
        Me.POS1.ReadOnly = True
        Me.POS1.Visible = False
        '
        'POS2
        '
        Me.POS2.DataPropertyName = "VARIAZIONE_POS_2"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.POS2.DefaultCellStyle = DataGridViewCellStyle8
        Me.POS2.HeaderText = "POS2"
        Me.POS2.Name = "POS2"
        Me.POS2.ReadOnly = True
        Me.POS2.Visible = False
        '
        'POS3
        '
        Me.POS3.DataPropertyName = "VARIAZIONE_POS_3"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.POS3.DefaultCellStyle = DataGridViewCellStyle9
        Me.POS3.HeaderText = "POS3"
        Me.POS3.Name = "POS3"
        Me.POS3.ReadOnly = True
        Me.POS3.Visible = False
        '
        'POS4
        '
        Me.POS4.DataPropertyName = "VARIAZIONE_POS_4"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.POS4.DefaultCellStyle = DataGridViewCellStyle10
        Me.POS4.HeaderText = "POS4"
        Me.POS4.Name = "POS4"
        Me.POS4.ReadOnly = True
        Me.POS4.Visible = False
        '
        'B020_SelezioneVariante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(432, 580)
        Me.Controls.Add(Me._btn3G)
        Me.Controls.Add(Me._btn2G)
        Me.Controls.Add(Me._btnM)
        Me.Controls.Add(Me._btnL)
        Me.Controls.Add(Me._btnK)
        Me.Controls.Add(Me._btnJ)
        Me.Controls.Add(Me._btnI)
        Me.Controls.Add(Me._btnH)
        Me.Controls.Add(Me._btnG)
        Me.Controls.Add(Me._btnF)
        Me.Controls.Add(Me._btnE)
        Me.Controls.Add(Me._btnD)
        Me.Controls.Add(Me._btnC)
        Me.Controls.Add(Me._btnB)
        Me.Controls.Add(Me._btnA)
        Me.Controls.Add(Me._btnZ)
        Me.Controls.Add(Me._btnY)
        Me.Controls.Add(Me._btnX)
        Me.Controls.Add(Me._btnW)
        Me.Controls.Add(Me._btnV)
        Me.Controls.Add(Me._btnU)
        Me.Controls.Add(Me._btnT)
        Me.Controls.Add(Me._btnS)
        Me.Controls.Add(Me._btnR)
        Me.Controls.Add(Me._btnQ)
        Me.Controls.Add(Me._btnP)
        Me.Controls.Add(Me._btnO)
        Me.Controls.Add(Me._btn1G)
        Me.Controls.Add(Me._btnN)
        Me.Controls.Add(Me._btnKeyboard)
        Me.Controls.Add(Me._txtInsertOnFly)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._dgvVarianti)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "B020_SelezioneVariante"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvVarianti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _dgvVarianti As System.Windows.Forms.DataGridView
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _txtInsertOnFly As System.Windows.Forms.TextBox
    Friend WithEvents _btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents SENZA As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _btnN As System.Windows.Forms.Button
    Friend WithEvents _btn1G As System.Windows.Forms.Button
    Friend WithEvents _btnO As System.Windows.Forms.Button
    Friend WithEvents _btnP As System.Windows.Forms.Button
    Friend WithEvents _btnQ As System.Windows.Forms.Button
    Friend WithEvents _btnR As System.Windows.Forms.Button
    Friend WithEvents _btnW As System.Windows.Forms.Button
    Friend WithEvents _btnV As System.Windows.Forms.Button
    Friend WithEvents _btnU As System.Windows.Forms.Button
    Friend WithEvents _btnT As System.Windows.Forms.Button
    Friend WithEvents _btnS As System.Windows.Forms.Button
    Friend WithEvents _btnZ As System.Windows.Forms.Button
    Friend WithEvents _btnY As System.Windows.Forms.Button
    Friend WithEvents _btnX As System.Windows.Forms.Button
    Friend WithEvents _btnM As System.Windows.Forms.Button
    Friend WithEvents _btnL As System.Windows.Forms.Button
    Friend WithEvents _btnK As System.Windows.Forms.Button
    Friend WithEvents _btnJ As System.Windows.Forms.Button
    Friend WithEvents _btnI As System.Windows.Forms.Button
    Friend WithEvents _btnH As System.Windows.Forms.Button
    Friend WithEvents _btnG As System.Windows.Forms.Button
    Friend WithEvents _btnF As System.Windows.Forms.Button
    Friend WithEvents _btnE As System.Windows.Forms.Button
    Friend WithEvents _btnD As System.Windows.Forms.Button
    Friend WithEvents _btnC As System.Windows.Forms.Button
    Friend WithEvents _btnB As System.Windows.Forms.Button
    Friend WithEvents _btnA As System.Windows.Forms.Button
    Friend WithEvents _btn2G As System.Windows.Forms.Button
    Friend WithEvents _btn3G As System.Windows.Forms.Button
End Class
