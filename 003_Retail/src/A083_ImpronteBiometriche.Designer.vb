<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A083_ImpronteBiometriche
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
        Me._txtCodiceImpronta = New System.Windows.Forms.Label()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._grbFidelity = New System.Windows.Forms.GroupBox()
        Me._bnMovimentiCF = New System.Windows.Forms.Button()
        Me._bnVenditeCF = New System.Windows.Forms.Button()
        Me._cmbDenominazioneCliente = New System.Windows.Forms.ComboBox()
        Me._lblDenominazioneCliente = New System.Windows.Forms.Label()
        Me._cmbCodiceFidelity = New System.Windows.Forms.ComboBox()
        Me._txtDataUltimoMovimento = New System.Windows.Forms.Label()
        Me._lblDataUltimoMovimento = New System.Windows.Forms.Label()
        Me._txtMovimentoMassimo = New System.Windows.Forms.TextBox()
        Me._txtMovimentoCorrenteGiornaliero = New System.Windows.Forms.TextBox()
        Me._lblMovimentoCorrenteGiornaliero = New System.Windows.Forms.Label()
        Me._txtMovimentoCorrente = New System.Windows.Forms.TextBox()
        Me._txtMovimentoMassimoGiornaliero = New System.Windows.Forms.TextBox()
        Me._lblMovimentoMassimoGiornaliero = New System.Windows.Forms.Label()
        Me._lblCodiceFidelity = New System.Windows.Forms.Label()
        Me._lblMovimentoMassimo = New System.Windows.Forms.Label()
        Me._lblMovimentoCorrente = New System.Windows.Forms.Label()
        Me._grbAccesso = New System.Windows.Forms.GroupBox()
        Me._txtConfermaPassword = New System.Windows.Forms.TextBox()
        Me._lblConfermaPassword = New System.Windows.Forms.Label()
        Me._txtAccessoPassword = New System.Windows.Forms.TextBox()
        Me._txtAccessoUtente = New System.Windows.Forms.TextBox()
        Me._lblAccessoUtente = New System.Windows.Forms.Label()
        Me._lblAccessoPassword = New System.Windows.Forms.Label()
        Me._txtIDImpronta = New System.Windows.Forms.Label()
        Me._lblIDImpronta = New System.Windows.Forms.Label()
        Me._lstImpronte = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._grbFidelity.SuspendLayout()
        Me._grbAccesso.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtCodiceImpronta
        '
        Me._txtCodiceImpronta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtCodiceImpronta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCodiceImpronta.Location = New System.Drawing.Point(501, 32)
        Me._txtCodiceImpronta.Name = "_txtCodiceImpronta"
        Me._txtCodiceImpronta.Size = New System.Drawing.Size(189, 20)
        Me._txtCodiceImpronta.TabIndex = 15
        Me._txtCodiceImpronta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._txtCodiceImpronta.Visible = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 454)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 19
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 454)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 20
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_grbFidelity
        '
        Me._grbFidelity.Controls.Add(Me._bnMovimentiCF)
        Me._grbFidelity.Controls.Add(Me._bnVenditeCF)
        Me._grbFidelity.Controls.Add(Me._cmbDenominazioneCliente)
        Me._grbFidelity.Controls.Add(Me._lblDenominazioneCliente)
        Me._grbFidelity.Controls.Add(Me._cmbCodiceFidelity)
        Me._grbFidelity.Controls.Add(Me._txtDataUltimoMovimento)
        Me._grbFidelity.Controls.Add(Me._lblDataUltimoMovimento)
        Me._grbFidelity.Controls.Add(Me._txtMovimentoMassimo)
        Me._grbFidelity.Controls.Add(Me._txtMovimentoCorrenteGiornaliero)
        Me._grbFidelity.Controls.Add(Me._lblMovimentoCorrenteGiornaliero)
        Me._grbFidelity.Controls.Add(Me._txtMovimentoCorrente)
        Me._grbFidelity.Controls.Add(Me._txtMovimentoMassimoGiornaliero)
        Me._grbFidelity.Controls.Add(Me._lblMovimentoMassimoGiornaliero)
        Me._grbFidelity.Controls.Add(Me._lblCodiceFidelity)
        Me._grbFidelity.Controls.Add(Me._lblMovimentoMassimo)
        Me._grbFidelity.Controls.Add(Me._lblMovimentoCorrente)
        Me._grbFidelity.ForeColor = System.Drawing.Color.White
        Me._grbFidelity.Location = New System.Drawing.Point(12, 74)
        Me._grbFidelity.Name = "_grbFidelity"
        Me._grbFidelity.Size = New System.Drawing.Size(678, 222)
        Me._grbFidelity.TabIndex = 16
        Me._grbFidelity.TabStop = False
        Me._grbFidelity.Text = "Fidelity"
        '
        '_bnMovimentiCF
        '
        Me._bnMovimentiCF.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMovimentiCF.ForeColor = System.Drawing.Color.White
        Me._bnMovimentiCF.Location = New System.Drawing.Point(490, 184)
        Me._bnMovimentiCF.Name = "_bnMovimentiCF"
        Me._bnMovimentiCF.Size = New System.Drawing.Size(167, 26)
        Me._bnMovimentiCF.TabIndex = 14
        Me._bnMovimentiCF.Text = "Stampa Movimenti"
        Me._bnMovimentiCF.UseVisualStyleBackColor = False
        '
        '_bnVenditeCF
        '
        Me._bnVenditeCF.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnVenditeCF.ForeColor = System.Drawing.Color.White
        Me._bnVenditeCF.Location = New System.Drawing.Point(490, 137)
        Me._bnVenditeCF.Name = "_bnVenditeCF"
        Me._bnVenditeCF.Size = New System.Drawing.Size(166, 26)
        Me._bnVenditeCF.TabIndex = 11
        Me._bnVenditeCF.Text = "Stampa Vendite"
        Me._bnVenditeCF.UseVisualStyleBackColor = False
        '
        '_cmbDenominazioneCliente
        '
        Me._cmbDenominazioneCliente.BackColor = System.Drawing.Color.Yellow
        Me._cmbDenominazioneCliente.FormattingEnabled = True
        Me._cmbDenominazioneCliente.Location = New System.Drawing.Point(16, 43)
        Me._cmbDenominazioneCliente.Name = "_cmbDenominazioneCliente"
        Me._cmbDenominazioneCliente.Size = New System.Drawing.Size(353, 21)
        Me._cmbDenominazioneCliente.TabIndex = 3
        '
        '_lblDenominazioneCliente
        '
        Me._lblDenominazioneCliente.AutoSize = True
        Me._lblDenominazioneCliente.Location = New System.Drawing.Point(16, 27)
        Me._lblDenominazioneCliente.Name = "_lblDenominazioneCliente"
        Me._lblDenominazioneCliente.Size = New System.Drawing.Size(64, 13)
        Me._lblDenominazioneCliente.TabIndex = 2
        Me._lblDenominazioneCliente.Text = "Filtra Cliente"
        '
        '_cmbCodiceFidelity
        '
        Me._cmbCodiceFidelity.BackColor = System.Drawing.Color.Yellow
        Me._cmbCodiceFidelity.FormattingEnabled = True
        Me._cmbCodiceFidelity.Location = New System.Drawing.Point(385, 44)
        Me._cmbCodiceFidelity.Name = "_cmbCodiceFidelity"
        Me._cmbCodiceFidelity.Size = New System.Drawing.Size(167, 21)
        Me._cmbCodiceFidelity.TabIndex = 1
        '
        '_txtDataUltimoMovimento
        '
        Me._txtDataUltimoMovimento.BackColor = System.Drawing.Color.White
        Me._txtDataUltimoMovimento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDataUltimoMovimento.Location = New System.Drawing.Point(16, 190)
        Me._txtDataUltimoMovimento.Name = "_txtDataUltimoMovimento"
        Me._txtDataUltimoMovimento.Size = New System.Drawing.Size(124, 20)
        Me._txtDataUltimoMovimento.TabIndex = 13
        '
        '_lblDataUltimoMovimento
        '
        Me._lblDataUltimoMovimento.AutoSize = True
        Me._lblDataUltimoMovimento.Location = New System.Drawing.Point(16, 174)
        Me._lblDataUltimoMovimento.Name = "_lblDataUltimoMovimento"
        Me._lblDataUltimoMovimento.Size = New System.Drawing.Size(114, 13)
        Me._lblDataUltimoMovimento.TabIndex = 12
        Me._lblDataUltimoMovimento.Text = "Data ultimo movimento"
        '
        '_txtMovimentoMassimo
        '
        Me._txtMovimentoMassimo.Location = New System.Drawing.Point(16, 93)
        Me._txtMovimentoMassimo.Name = "_txtMovimentoMassimo"
        Me._txtMovimentoMassimo.Size = New System.Drawing.Size(167, 20)
        Me._txtMovimentoMassimo.TabIndex = 5
        Me._txtMovimentoMassimo.Text = "0"
        '
        '_txtMovimentoCorrenteGiornaliero
        '
        Me._txtMovimentoCorrenteGiornaliero.Location = New System.Drawing.Point(202, 141)
        Me._txtMovimentoCorrenteGiornaliero.Name = "_txtMovimentoCorrenteGiornaliero"
        Me._txtMovimentoCorrenteGiornaliero.Size = New System.Drawing.Size(167, 20)
        Me._txtMovimentoCorrenteGiornaliero.TabIndex = 11
        Me._txtMovimentoCorrenteGiornaliero.Text = "0"
        '
        '_lblMovimentoCorrenteGiornaliero
        '
        Me._lblMovimentoCorrenteGiornaliero.AutoSize = True
        Me._lblMovimentoCorrenteGiornaliero.Location = New System.Drawing.Point(202, 125)
        Me._lblMovimentoCorrenteGiornaliero.Name = "_lblMovimentoCorrenteGiornaliero"
        Me._lblMovimentoCorrenteGiornaliero.Size = New System.Drawing.Size(152, 13)
        Me._lblMovimentoCorrenteGiornaliero.TabIndex = 10
        Me._lblMovimentoCorrenteGiornaliero.Text = "Movimento corrente giornaliero"
        '
        '_txtMovimentoCorrente
        '
        Me._txtMovimentoCorrente.Location = New System.Drawing.Point(202, 93)
        Me._txtMovimentoCorrente.Name = "_txtMovimentoCorrente"
        Me._txtMovimentoCorrente.Size = New System.Drawing.Size(167, 20)
        Me._txtMovimentoCorrente.TabIndex = 7
        Me._txtMovimentoCorrente.Text = "0"
        '
        '_txtMovimentoMassimoGiornaliero
        '
        Me._txtMovimentoMassimoGiornaliero.Location = New System.Drawing.Point(16, 141)
        Me._txtMovimentoMassimoGiornaliero.Name = "_txtMovimentoMassimoGiornaliero"
        Me._txtMovimentoMassimoGiornaliero.Size = New System.Drawing.Size(167, 20)
        Me._txtMovimentoMassimoGiornaliero.TabIndex = 9
        Me._txtMovimentoMassimoGiornaliero.Text = "0"
        '
        '_lblMovimentoMassimoGiornaliero
        '
        Me._lblMovimentoMassimoGiornaliero.AutoSize = True
        Me._lblMovimentoMassimoGiornaliero.Location = New System.Drawing.Point(16, 125)
        Me._lblMovimentoMassimoGiornaliero.Name = "_lblMovimentoMassimoGiornaliero"
        Me._lblMovimentoMassimoGiornaliero.Size = New System.Drawing.Size(153, 13)
        Me._lblMovimentoMassimoGiornaliero.TabIndex = 8
        Me._lblMovimentoMassimoGiornaliero.Text = "Movimento massimo giornaliero"
        '
        '_lblCodiceFidelity
        '
        Me._lblCodiceFidelity.AutoSize = True
        Me._lblCodiceFidelity.Location = New System.Drawing.Point(385, 28)
        Me._lblCodiceFidelity.Name = "_lblCodiceFidelity"
        Me._lblCodiceFidelity.Size = New System.Drawing.Size(131, 13)
        Me._lblCodiceFidelity.TabIndex = 0
        Me._lblCodiceFidelity.Text = "Barcode Fidelity Associata"
        '
        '_lblMovimentoMassimo
        '
        Me._lblMovimentoMassimo.AutoSize = True
        Me._lblMovimentoMassimo.Location = New System.Drawing.Point(16, 77)
        Me._lblMovimentoMassimo.Name = "_lblMovimentoMassimo"
        Me._lblMovimentoMassimo.Size = New System.Drawing.Size(102, 13)
        Me._lblMovimentoMassimo.TabIndex = 4
        Me._lblMovimentoMassimo.Text = "Movimento massimo"
        '
        '_lblMovimentoCorrente
        '
        Me._lblMovimentoCorrente.AutoSize = True
        Me._lblMovimentoCorrente.Location = New System.Drawing.Point(202, 77)
        Me._lblMovimentoCorrente.Name = "_lblMovimentoCorrente"
        Me._lblMovimentoCorrente.Size = New System.Drawing.Size(101, 13)
        Me._lblMovimentoCorrente.TabIndex = 6
        Me._lblMovimentoCorrente.Text = "Movimento corrente"
        '
        '_grbAccesso
        '
        Me._grbAccesso.Controls.Add(Me._txtConfermaPassword)
        Me._grbAccesso.Controls.Add(Me._lblConfermaPassword)
        Me._grbAccesso.Controls.Add(Me._txtAccessoPassword)
        Me._grbAccesso.Controls.Add(Me._txtAccessoUtente)
        Me._grbAccesso.Controls.Add(Me._lblAccessoUtente)
        Me._grbAccesso.Controls.Add(Me._lblAccessoPassword)
        Me._grbAccesso.ForeColor = System.Drawing.Color.White
        Me._grbAccesso.Location = New System.Drawing.Point(403, 74)
        Me._grbAccesso.Name = "_grbAccesso"
        Me._grbAccesso.Size = New System.Drawing.Size(287, 187)
        Me._grbAccesso.TabIndex = 17
        Me._grbAccesso.TabStop = False
        Me._grbAccesso.Text = "Accesso"
        '
        '_txtConfermaPassword
        '
        Me._txtConfermaPassword.Location = New System.Drawing.Point(24, 141)
        Me._txtConfermaPassword.Name = "_txtConfermaPassword"
        Me._txtConfermaPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtConfermaPassword.Size = New System.Drawing.Size(241, 20)
        Me._txtConfermaPassword.TabIndex = 5
        '
        '_lblConfermaPassword
        '
        Me._lblConfermaPassword.AutoSize = True
        Me._lblConfermaPassword.Location = New System.Drawing.Point(24, 125)
        Me._lblConfermaPassword.Name = "_lblConfermaPassword"
        Me._lblConfermaPassword.Size = New System.Drawing.Size(101, 13)
        Me._lblConfermaPassword.TabIndex = 4
        Me._lblConfermaPassword.Text = "Conferma Password"
        '
        '_txtAccessoPassword
        '
        Me._txtAccessoPassword.Location = New System.Drawing.Point(24, 93)
        Me._txtAccessoPassword.Name = "_txtAccessoPassword"
        Me._txtAccessoPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtAccessoPassword.Size = New System.Drawing.Size(241, 20)
        Me._txtAccessoPassword.TabIndex = 3
        '
        '_txtAccessoUtente
        '
        Me._txtAccessoUtente.Location = New System.Drawing.Point(24, 44)
        Me._txtAccessoUtente.Name = "_txtAccessoUtente"
        Me._txtAccessoUtente.Size = New System.Drawing.Size(241, 20)
        Me._txtAccessoUtente.TabIndex = 1
        '
        '_lblAccessoUtente
        '
        Me._lblAccessoUtente.AutoSize = True
        Me._lblAccessoUtente.Location = New System.Drawing.Point(24, 28)
        Me._lblAccessoUtente.Name = "_lblAccessoUtente"
        Me._lblAccessoUtente.Size = New System.Drawing.Size(39, 13)
        Me._lblAccessoUtente.TabIndex = 0
        Me._lblAccessoUtente.Text = "Utente"
        '
        '_lblAccessoPassword
        '
        Me._lblAccessoPassword.AutoSize = True
        Me._lblAccessoPassword.Location = New System.Drawing.Point(24, 77)
        Me._lblAccessoPassword.Name = "_lblAccessoPassword"
        Me._lblAccessoPassword.Size = New System.Drawing.Size(53, 13)
        Me._lblAccessoPassword.TabIndex = 2
        Me._lblAccessoPassword.Text = "Password"
        '
        '_txtIDImpronta
        '
        Me._txtIDImpronta.BackColor = System.Drawing.Color.White
        Me._txtIDImpronta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtIDImpronta.ForeColor = System.Drawing.Color.Black
        Me._txtIDImpronta.Location = New System.Drawing.Point(12, 32)
        Me._txtIDImpronta.Name = "_txtIDImpronta"
        Me._txtIDImpronta.Size = New System.Drawing.Size(124, 20)
        Me._txtIDImpronta.TabIndex = 12
        '
        '_lblIDImpronta
        '
        Me._lblIDImpronta.AutoSize = True
        Me._lblIDImpronta.Location = New System.Drawing.Point(12, 16)
        Me._lblIDImpronta.Name = "_lblIDImpronta"
        Me._lblIDImpronta.Size = New System.Drawing.Size(62, 13)
        Me._lblIDImpronta.TabIndex = 11
        Me._lblIDImpronta.Text = "ID Impronta"
        '
        '_lstImpronte
        '
        Me._lstImpronte.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me._lstImpronte.FullRowSelect = True
        Me._lstImpronte.HideSelection = False
        Me._lstImpronte.Location = New System.Drawing.Point(12, 315)
        Me._lstImpronte.MultiSelect = False
        Me._lstImpronte.Name = "_lstImpronte"
        Me._lstImpronte.Size = New System.Drawing.Size(678, 120)
        Me._lstImpronte.TabIndex = 18
        Me._lstImpronte.UseCompatibleStateImageBehavior = False
        Me._lstImpronte.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CODICE IMPRONTA"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ID IMPRONTA"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DENOMINAZIONE"
        Me.ColumnHeader3.Width = 296
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CODFIDELITYCARDS"
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "MOVIMENTOMASSIMO"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "MOVIMENTOCORRENTE"
        Me.ColumnHeader6.Width = 150
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "MOVIMENTOMASSIMOGIORNALIERO"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "MOVIMENTOCORRENTEGIORNALIERO"
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "DATAULTIMOMOVIMENTO"
        Me.ColumnHeader9.Width = 150
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ACCESSOUTENTE"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ACCESSOPASSWORD"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "DATAULTIMOAGGIORNAMENTO"
        Me.ColumnHeader12.Width = 150
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "ELIMINATO"
        Me.ColumnHeader13.Width = 0
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BackColor = System.Drawing.Color.Yellow
        Me._txtDenominazione.Location = New System.Drawing.Point(142, 32)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(241, 20)
        Me._txtDenominazione.TabIndex = 14
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.AutoSize = True
        Me._lblDenominazione.Location = New System.Drawing.Point(142, 16)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(124, 13)
        Me._lblDenominazione.TabIndex = 13
        Me._lblDenominazione.Text = "Denominazione Impronta"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(621, 454)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'A083_ImpronteBiometriche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(705, 495)
        Me.Controls.Add(Me._txtCodiceImpronta)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._grbFidelity)
        Me.Controls.Add(Me._txtIDImpronta)
        Me.Controls.Add(Me._lblIDImpronta)
        Me.Controls.Add(Me._lstImpronte)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._lblDenominazione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._grbAccesso)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A083_ImpronteBiometriche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbFidelity.ResumeLayout(False)
        Me._grbFidelity.PerformLayout()
        Me._grbAccesso.ResumeLayout(False)
        Me._grbAccesso.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodiceImpronta As System.Windows.Forms.Label
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _grbFidelity As System.Windows.Forms.GroupBox
    Friend WithEvents _bnMovimentiCF As System.Windows.Forms.Button
    Friend WithEvents _bnVenditeCF As System.Windows.Forms.Button
    Friend WithEvents _cmbDenominazioneCliente As System.Windows.Forms.ComboBox
    Friend WithEvents _lblDenominazioneCliente As System.Windows.Forms.Label
    Friend WithEvents _cmbCodiceFidelity As System.Windows.Forms.ComboBox
    Friend WithEvents _txtDataUltimoMovimento As System.Windows.Forms.Label
    Friend WithEvents _lblDataUltimoMovimento As System.Windows.Forms.Label
    Friend WithEvents _txtMovimentoMassimo As System.Windows.Forms.TextBox
    Friend WithEvents _txtMovimentoCorrenteGiornaliero As System.Windows.Forms.TextBox
    Friend WithEvents _lblMovimentoCorrenteGiornaliero As System.Windows.Forms.Label
    Friend WithEvents _txtMovimentoCorrente As System.Windows.Forms.TextBox
    Friend WithEvents _txtMovimentoMassimoGiornaliero As System.Windows.Forms.TextBox
    Friend WithEvents _lblMovimentoMassimoGiornaliero As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceFidelity As System.Windows.Forms.Label
    Friend WithEvents _lblMovimentoMassimo As System.Windows.Forms.Label
    Friend WithEvents _lblMovimentoCorrente As System.Windows.Forms.Label
    Friend WithEvents _grbAccesso As System.Windows.Forms.GroupBox
    Friend WithEvents _txtConfermaPassword As System.Windows.Forms.TextBox
    Friend WithEvents _lblConfermaPassword As System.Windows.Forms.Label
    Friend WithEvents _txtAccessoPassword As System.Windows.Forms.TextBox
    Friend WithEvents _txtAccessoUtente As System.Windows.Forms.TextBox
    Friend WithEvents _lblAccessoUtente As System.Windows.Forms.Label
    Friend WithEvents _lblAccessoPassword As System.Windows.Forms.Label
    Friend WithEvents _txtIDImpronta As System.Windows.Forms.Label
    Friend WithEvents _lblIDImpronta As System.Windows.Forms.Label
    Friend WithEvents _lstImpronte As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
