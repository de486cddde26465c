<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B014_FunzioniDispositivi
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
        Me._bnVendita = New System.Windows.Forms.Button
        Me._gbNonFiscale = New System.Windows.Forms.GroupBox
        Me._chkCNFCustomized = New System.Windows.Forms.CheckBox
        Me._bnNonFiscale = New System.Windows.Forms.Button
        Me._chkCNFOrdinaria = New System.Windows.Forms.CheckBox
        Me._chkCNFSemplificata = New System.Windows.Forms.CheckBox
        Me._bnChiusuraFiscale = New System.Windows.Forms.Button
        Me._chkCFSemplificata = New System.Windows.Forms.CheckBox
        Me._chkCFOrdinaria = New System.Windows.Forms.CheckBox
        Me._gbFiscale = New System.Windows.Forms.GroupBox
        Me._chkCFCustomized = New System.Windows.Forms.CheckBox
        Me._bnGestioneCassetto = New System.Windows.Forms.Button
        Me._cmb_Operatori = New System.Windows.Forms.ComboBox
        Me._dtp_DataDa = New System.Windows.Forms.DateTimePicker
        Me._dtp_DataA = New System.Windows.Forms.DateTimePicker
        Me._lbl_dal = New System.Windows.Forms.Label
        Me._lbl_Al = New System.Windows.Forms.Label
        Me._lstOperatori = New System.Windows.Forms.Label
        Me._chk_UsaDate = New System.Windows.Forms.CheckBox
        Me._gbCassettoOperatore = New System.Windows.Forms.GroupBox
        Me._bnVersa = New System.Windows.Forms.Button
        Me._bnPreleva = New System.Windows.Forms.Button
        Me._chkCFFiltraOp = New System.Windows.Forms.CheckBox
        Me._chkCFFiltraPos = New System.Windows.Forms.CheckBox
        Me._chkCNFFiltraOp = New System.Windows.Forms.CheckBox
        Me._chkCNFFiltraPos = New System.Windows.Forms.CheckBox
        Me._gbNonFiscale.SuspendLayout()
        Me._gbFiscale.SuspendLayout()
        Me._gbCassettoOperatore.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnVendita
        '
        Me._bnVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnVendita.ForeColor = System.Drawing.Color.White
        Me._bnVendita.Location = New System.Drawing.Point(225, 200)
        Me._bnVendita.Name = "_bnVendita"
        Me._bnVendita.Size = New System.Drawing.Size(149, 95)
        Me._bnVendita.TabIndex = 3
        Me._bnVendita.Text = "TORNA IN VENDITA"
        Me._bnVendita.UseVisualStyleBackColor = False
        '
        '_gbNonFiscale
        '
        Me._gbNonFiscale.Controls.Add(Me._chkCNFFiltraPos)
        Me._gbNonFiscale.Controls.Add(Me._chkCNFFiltraOp)
        Me._gbNonFiscale.Controls.Add(Me._chkCNFCustomized)
        Me._gbNonFiscale.Controls.Add(Me._bnNonFiscale)
        Me._gbNonFiscale.Controls.Add(Me._chkCNFOrdinaria)
        Me._gbNonFiscale.Controls.Add(Me._chkCNFSemplificata)
        Me._gbNonFiscale.ForeColor = System.Drawing.Color.White
        Me._gbNonFiscale.Location = New System.Drawing.Point(14, 10)
        Me._gbNonFiscale.Name = "_gbNonFiscale"
        Me._gbNonFiscale.Size = New System.Drawing.Size(270, 168)
        Me._gbNonFiscale.TabIndex = 0
        Me._gbNonFiscale.TabStop = False
        Me._gbNonFiscale.Text = "Lettura Non Fiscale"
        '
        '_chkCNFCustomized
        '
        Me._chkCNFCustomized.AutoSize = True
        Me._chkCNFCustomized.Location = New System.Drawing.Point(143, 19)
        Me._chkCNFCustomized.Name = "_chkCNFCustomized"
        Me._chkCNFCustomized.Size = New System.Drawing.Size(94, 17)
        Me._chkCNFCustomized.TabIndex = 4
        Me._chkCNFCustomized.Text = "Personalizzata"
        Me._chkCNFCustomized.UseVisualStyleBackColor = True
        '
        '_bnNonFiscale
        '
        Me._bnNonFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnNonFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnNonFiscale.ForeColor = System.Drawing.Color.Black
        Me._bnNonFiscale.Location = New System.Drawing.Point(10, 19)
        Me._bnNonFiscale.Name = "_bnNonFiscale"
        Me._bnNonFiscale.Size = New System.Drawing.Size(127, 143)
        Me._bnNonFiscale.TabIndex = 1
        Me._bnNonFiscale.Text = "N. F."
        Me._bnNonFiscale.UseVisualStyleBackColor = False
        '
        '_chkCNFOrdinaria
        '
        Me._chkCNFOrdinaria.AutoSize = True
        Me._chkCNFOrdinaria.Location = New System.Drawing.Point(143, 143)
        Me._chkCNFOrdinaria.Name = "_chkCNFOrdinaria"
        Me._chkCNFOrdinaria.Size = New System.Drawing.Size(68, 17)
        Me._chkCNFOrdinaria.TabIndex = 3
        Me._chkCNFOrdinaria.Text = "Ordinaria"
        Me._chkCNFOrdinaria.UseVisualStyleBackColor = True
        '
        '_chkCNFSemplificata
        '
        Me._chkCNFSemplificata.AutoSize = True
        Me._chkCNFSemplificata.Location = New System.Drawing.Point(143, 129)
        Me._chkCNFSemplificata.Name = "_chkCNFSemplificata"
        Me._chkCNFSemplificata.Size = New System.Drawing.Size(83, 17)
        Me._chkCNFSemplificata.TabIndex = 3
        Me._chkCNFSemplificata.Text = "Semplificata"
        Me._chkCNFSemplificata.UseVisualStyleBackColor = True
        '
        '_bnChiusuraFiscale
        '
        Me._bnChiusuraFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnChiusuraFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnChiusuraFiscale.ForeColor = System.Drawing.Color.Black
        Me._bnChiusuraFiscale.Location = New System.Drawing.Point(10, 19)
        Me._bnChiusuraFiscale.Name = "_bnChiusuraFiscale"
        Me._bnChiusuraFiscale.Size = New System.Drawing.Size(127, 141)
        Me._bnChiusuraFiscale.TabIndex = 0
        Me._bnChiusuraFiscale.Text = "C. F."
        Me._bnChiusuraFiscale.UseVisualStyleBackColor = False
        '
        '_chkCFSemplificata
        '
        Me._chkCFSemplificata.AutoSize = True
        Me._chkCFSemplificata.Location = New System.Drawing.Point(146, 129)
        Me._chkCFSemplificata.Name = "_chkCFSemplificata"
        Me._chkCFSemplificata.Size = New System.Drawing.Size(83, 17)
        Me._chkCFSemplificata.TabIndex = 2
        Me._chkCFSemplificata.Text = "Semplificata"
        Me._chkCFSemplificata.UseVisualStyleBackColor = True
        '
        '_chkCFOrdinaria
        '
        Me._chkCFOrdinaria.AutoSize = True
        Me._chkCFOrdinaria.Location = New System.Drawing.Point(146, 143)
        Me._chkCFOrdinaria.Name = "_chkCFOrdinaria"
        Me._chkCFOrdinaria.Size = New System.Drawing.Size(68, 17)
        Me._chkCFOrdinaria.TabIndex = 3
        Me._chkCFOrdinaria.Text = "Ordinaria"
        Me._chkCFOrdinaria.UseVisualStyleBackColor = True
        '
        '_gbFiscale
        '
        Me._gbFiscale.Controls.Add(Me._chkCFFiltraPos)
        Me._gbFiscale.Controls.Add(Me._chkCFCustomized)
        Me._gbFiscale.Controls.Add(Me._chkCFFiltraOp)
        Me._gbFiscale.Controls.Add(Me._chkCFOrdinaria)
        Me._gbFiscale.Controls.Add(Me._chkCFSemplificata)
        Me._gbFiscale.Controls.Add(Me._bnChiusuraFiscale)
        Me._gbFiscale.ForeColor = System.Drawing.Color.White
        Me._gbFiscale.Location = New System.Drawing.Point(290, 10)
        Me._gbFiscale.Name = "_gbFiscale"
        Me._gbFiscale.Size = New System.Drawing.Size(270, 168)
        Me._gbFiscale.TabIndex = 1
        Me._gbFiscale.TabStop = False
        Me._gbFiscale.Text = "Chiusura Fiscale"
        '
        '_chkCFCustomized
        '
        Me._chkCFCustomized.AutoSize = True
        Me._chkCFCustomized.Location = New System.Drawing.Point(146, 19)
        Me._chkCFCustomized.Name = "_chkCFCustomized"
        Me._chkCFCustomized.Size = New System.Drawing.Size(94, 17)
        Me._chkCFCustomized.TabIndex = 5
        Me._chkCFCustomized.Text = "Personalizzata"
        Me._chkCFCustomized.UseVisualStyleBackColor = True
        '
        '_bnGestioneCassetto
        '
        Me._bnGestioneCassetto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGestioneCassetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGestioneCassetto.ForeColor = System.Drawing.Color.Black
        Me._bnGestioneCassetto.Location = New System.Drawing.Point(16, 247)
        Me._bnGestioneCassetto.Name = "_bnGestioneCassetto"
        Me._bnGestioneCassetto.Size = New System.Drawing.Size(149, 60)
        Me._bnGestioneCassetto.TabIndex = 99
        Me._bnGestioneCassetto.Text = "CASSETTO GIORNALIERO"
        Me._bnGestioneCassetto.UseVisualStyleBackColor = False
        Me._bnGestioneCassetto.Visible = False
        '
        '_cmb_Operatori
        '
        Me._cmb_Operatori.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_Operatori.FormattingEnabled = True
        Me._cmb_Operatori.Items.AddRange(New Object() {"dsfdsf", "sdfsdf", "sdf", "sdf", "sdfs", "df", "sdf", "sdf", "dsfwerfewf", "ds", "fvcds", "fsd", "fwegfvxzdscv"})
        Me._cmb_Operatori.Location = New System.Drawing.Point(16, 215)
        Me._cmb_Operatori.Name = "_cmb_Operatori"
        Me._cmb_Operatori.Size = New System.Drawing.Size(170, 28)
        Me._cmb_Operatori.TabIndex = 387
        '
        '_dtp_DataDa
        '
        Me._dtp_DataDa.Enabled = False
        Me._dtp_DataDa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataDa.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDa.Location = New System.Drawing.Point(454, 228)
        Me._dtp_DataDa.Name = "_dtp_DataDa"
        Me._dtp_DataDa.Size = New System.Drawing.Size(104, 26)
        Me._dtp_DataDa.TabIndex = 389
        '
        '_dtp_DataA
        '
        Me._dtp_DataA.Enabled = False
        Me._dtp_DataA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataA.Location = New System.Drawing.Point(454, 262)
        Me._dtp_DataA.Name = "_dtp_DataA"
        Me._dtp_DataA.Size = New System.Drawing.Size(104, 26)
        Me._dtp_DataA.TabIndex = 390
        '
        '_lbl_dal
        '
        Me._lbl_dal.Location = New System.Drawing.Point(418, 236)
        Me._lbl_dal.Name = "_lbl_dal"
        Me._lbl_dal.Size = New System.Drawing.Size(36, 16)
        Me._lbl_dal.TabIndex = 391
        Me._lbl_dal.Text = "Dal :"
        Me._lbl_dal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_Al
        '
        Me._lbl_Al.Location = New System.Drawing.Point(418, 270)
        Me._lbl_Al.Name = "_lbl_Al"
        Me._lbl_Al.Size = New System.Drawing.Size(36, 16)
        Me._lbl_Al.TabIndex = 392
        Me._lbl_Al.Text = "Al :"
        Me._lbl_Al.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lstOperatori
        '
        Me._lstOperatori.Location = New System.Drawing.Point(13, 197)
        Me._lstOperatori.Name = "_lstOperatori"
        Me._lstOperatori.Size = New System.Drawing.Size(118, 16)
        Me._lstOperatori.TabIndex = 393
        Me._lstOperatori.Text = "Lista Operatori :"
        Me._lstOperatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_chk_UsaDate
        '
        Me._chk_UsaDate.AutoSize = True
        Me._chk_UsaDate.Location = New System.Drawing.Point(417, 200)
        Me._chk_UsaDate.Name = "_chk_UsaDate"
        Me._chk_UsaDate.Size = New System.Drawing.Size(69, 17)
        Me._chk_UsaDate.TabIndex = 5
        Me._chk_UsaDate.Text = "Usa date"
        Me._chk_UsaDate.UseVisualStyleBackColor = True
        '
        '_gbCassettoOperatore
        '
        Me._gbCassettoOperatore.Controls.Add(Me._bnVersa)
        Me._gbCassettoOperatore.Controls.Add(Me._bnPreleva)
        Me._gbCassettoOperatore.ForeColor = System.Drawing.Color.White
        Me._gbCassettoOperatore.Location = New System.Drawing.Point(14, 317)
        Me._gbCassettoOperatore.Name = "_gbCassettoOperatore"
        Me._gbCassettoOperatore.Size = New System.Drawing.Size(546, 90)
        Me._gbCassettoOperatore.TabIndex = 5
        Me._gbCassettoOperatore.TabStop = False
        Me._gbCassettoOperatore.Text = "Gestione Cassetto"
        '
        '_bnVersa
        '
        Me._bnVersa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._bnVersa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnVersa.ForeColor = System.Drawing.Color.Black
        Me._bnVersa.Location = New System.Drawing.Point(376, 16)
        Me._bnVersa.Name = "_bnVersa"
        Me._bnVersa.Size = New System.Drawing.Size(160, 65)
        Me._bnVersa.TabIndex = 6
        Me._bnVersa.Text = "VERSA"
        Me._bnVersa.UseVisualStyleBackColor = False
        '
        '_bnPreleva
        '
        Me._bnPreleva.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnPreleva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPreleva.ForeColor = System.Drawing.Color.Black
        Me._bnPreleva.Location = New System.Drawing.Point(10, 16)
        Me._bnPreleva.Name = "_bnPreleva"
        Me._bnPreleva.Size = New System.Drawing.Size(160, 65)
        Me._bnPreleva.TabIndex = 5
        Me._bnPreleva.Text = "PRELEVA"
        Me._bnPreleva.UseVisualStyleBackColor = False
        '
        '_chkCFFiltraOp
        '
        Me._chkCFFiltraOp.AutoSize = True
        Me._chkCFFiltraOp.Checked = True
        Me._chkCFFiltraOp.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkCFFiltraOp.Location = New System.Drawing.Point(146, 51)
        Me._chkCFFiltraOp.Name = "_chkCFFiltraOp"
        Me._chkCFFiltraOp.Size = New System.Drawing.Size(115, 30)
        Me._chkCFFiltraOp.TabIndex = 7
        Me._chkCFFiltraOp.Text = "Filtra per " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Operatore corrente"
        Me._chkCFFiltraOp.UseVisualStyleBackColor = True
        '
        '_chkCFFiltraPos
        '
        Me._chkCFFiltraPos.AutoSize = True
        Me._chkCFFiltraPos.Checked = True
        Me._chkCFFiltraPos.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkCFFiltraPos.Location = New System.Drawing.Point(146, 81)
        Me._chkCFFiltraPos.Name = "_chkCFFiltraPos"
        Me._chkCFFiltraPos.Size = New System.Drawing.Size(120, 30)
        Me._chkCFFiltraPos.TabIndex = 8
        Me._chkCFFiltraPos.Text = "Filtra per " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Postazione corrente"
        Me._chkCFFiltraPos.UseVisualStyleBackColor = True
        '
        '_chkCNFFiltraOp
        '
        Me._chkCNFFiltraOp.AutoSize = True
        Me._chkCNFFiltraOp.Checked = True
        Me._chkCNFFiltraOp.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkCNFFiltraOp.Location = New System.Drawing.Point(143, 51)
        Me._chkCNFFiltraOp.Name = "_chkCNFFiltraOp"
        Me._chkCNFFiltraOp.Size = New System.Drawing.Size(115, 30)
        Me._chkCNFFiltraOp.TabIndex = 5
        Me._chkCNFFiltraOp.Text = "Filtra per " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Operatore corrente"
        Me._chkCNFFiltraOp.UseVisualStyleBackColor = True
        '
        '_chkCNFFiltraPos
        '
        Me._chkCNFFiltraPos.AutoSize = True
        Me._chkCNFFiltraPos.Checked = True
        Me._chkCNFFiltraPos.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkCNFFiltraPos.Location = New System.Drawing.Point(143, 81)
        Me._chkCNFFiltraPos.Name = "_chkCNFFiltraPos"
        Me._chkCNFFiltraPos.Size = New System.Drawing.Size(120, 30)
        Me._chkCNFFiltraPos.TabIndex = 6
        Me._chkCNFFiltraPos.Text = "Filtra per " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Postazione corrente"
        Me._chkCNFFiltraPos.UseVisualStyleBackColor = True
        '
        'B014_FunzioniDispositivi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(571, 423)
        Me.Controls.Add(Me._gbCassettoOperatore)
        Me.Controls.Add(Me._chk_UsaDate)
        Me.Controls.Add(Me._bnGestioneCassetto)
        Me.Controls.Add(Me._bnVendita)
        Me.Controls.Add(Me._lstOperatori)
        Me.Controls.Add(Me._lbl_Al)
        Me.Controls.Add(Me._lbl_dal)
        Me.Controls.Add(Me._dtp_DataA)
        Me.Controls.Add(Me._dtp_DataDa)
        Me.Controls.Add(Me._cmb_Operatori)
        Me.Controls.Add(Me._gbFiscale)
        Me.Controls.Add(Me._gbNonFiscale)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B014_FunzioniDispositivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbNonFiscale.ResumeLayout(False)
        Me._gbNonFiscale.PerformLayout()
        Me._gbFiscale.ResumeLayout(False)
        Me._gbFiscale.PerformLayout()
        Me._gbCassettoOperatore.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnVendita As System.Windows.Forms.Button
    Friend WithEvents _gbNonFiscale As System.Windows.Forms.GroupBox
    Friend WithEvents _chkCNFSemplificata As System.Windows.Forms.CheckBox
    Friend WithEvents _bnNonFiscale As System.Windows.Forms.Button
    Friend WithEvents _bnChiusuraFiscale As System.Windows.Forms.Button
    Friend WithEvents _chkCFSemplificata As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCFOrdinaria As System.Windows.Forms.CheckBox
    Friend WithEvents _gbFiscale As System.Windows.Forms.GroupBox
    Friend WithEvents _chkCNFOrdinaria As System.Windows.Forms.CheckBox
    Friend WithEvents _bnGestioneCassetto As System.Windows.Forms.Button
    Friend WithEvents _chkCNFCustomized As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCFCustomized As System.Windows.Forms.CheckBox
    Friend WithEvents _cmb_Operatori As System.Windows.Forms.ComboBox
    Friend WithEvents _dtp_DataDa As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DataA As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lbl_dal As System.Windows.Forms.Label
    Friend WithEvents _lbl_Al As System.Windows.Forms.Label
    Friend WithEvents _lstOperatori As System.Windows.Forms.Label
    Friend WithEvents _chk_UsaDate As System.Windows.Forms.CheckBox
    Friend WithEvents _gbCassettoOperatore As System.Windows.Forms.GroupBox
    Friend WithEvents _bnVersa As System.Windows.Forms.Button
    Friend WithEvents _bnPreleva As System.Windows.Forms.Button
    Friend WithEvents _chkCNFFiltraPos As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCNFFiltraOp As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCFFiltraPos As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCFFiltraOp As System.Windows.Forms.CheckBox
End Class
