<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A047_ParametriArticoloCallania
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
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._grbSelezioneParametri = New System.Windows.Forms.GroupBox()
        Me._lblPrz3 = New System.Windows.Forms.Label()
        Me._lblPrz2 = New System.Windows.Forms.Label()
        Me._lblPrz1 = New System.Windows.Forms.Label()
        Me._lblQta3 = New System.Windows.Forms.Label()
        Me._lblQta2 = New System.Windows.Forms.Label()
        Me._lblQta1 = New System.Windows.Forms.Label()
        Me._lblDescVolumeBottiglia = New System.Windows.Forms.Label()
        Me._lblDescAnno = New System.Windows.Forms.Label()
        Me._lblDescTipologia = New System.Windows.Forms.Label()
        Me._lblDescPrz3 = New System.Windows.Forms.Label()
        Me._lblDescQta3 = New System.Windows.Forms.Label()
        Me._lblDescPrz2 = New System.Windows.Forms.Label()
        Me._lblDescQta2 = New System.Windows.Forms.Label()
        Me._lblDescPrz1 = New System.Windows.Forms.Label()
        Me._lblDescQta1 = New System.Windows.Forms.Label()
        Me._chbISCALLANIA = New System.Windows.Forms.CheckBox()
        Me._chbAbilitato = New System.Windows.Forms.CheckBox()
        Me._lblDescAbilitato = New System.Windows.Forms.Label()
        Me._txtRiserva = New System.Windows.Forms.TextBox()
        Me._lblDescRiserva = New System.Windows.Forms.Label()
        Me._txtVolumeBottiglia = New System.Windows.Forms.TextBox()
        Me._txtAnno = New System.Windows.Forms.TextBox()
        Me._lblTipologia = New System.Windows.Forms.Label()
        Me._rdbROSSO = New System.Windows.Forms.RadioButton()
        Me._rdbBIANCO = New System.Windows.Forms.RadioButton()
        Me._rdbROSE = New System.Windows.Forms.RadioButton()
        Me._grbInformazioniArticolo = New System.Windows.Forms.GroupBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblDescDenominazione = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._lblDescCodice = New System.Windows.Forms.Label()
        Me._btnConferma = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._grbSelezioneParametri.SuspendLayout()
        Me._grbInformazioniArticolo.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(521, 385)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 5
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_grbSelezioneParametri
        '
        Me._grbSelezioneParametri.Controls.Add(Me._lblPrz3)
        Me._grbSelezioneParametri.Controls.Add(Me._lblPrz2)
        Me._grbSelezioneParametri.Controls.Add(Me._lblPrz1)
        Me._grbSelezioneParametri.Controls.Add(Me._lblQta3)
        Me._grbSelezioneParametri.Controls.Add(Me._lblQta2)
        Me._grbSelezioneParametri.Controls.Add(Me._lblQta1)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescVolumeBottiglia)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescAnno)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescTipologia)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescPrz3)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescQta3)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescPrz2)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescQta2)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescPrz1)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescQta1)
        Me._grbSelezioneParametri.Controls.Add(Me._chbISCALLANIA)
        Me._grbSelezioneParametri.Controls.Add(Me._chbAbilitato)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescAbilitato)
        Me._grbSelezioneParametri.Controls.Add(Me._txtRiserva)
        Me._grbSelezioneParametri.Controls.Add(Me._lblDescRiserva)
        Me._grbSelezioneParametri.Controls.Add(Me._txtVolumeBottiglia)
        Me._grbSelezioneParametri.Controls.Add(Me._txtAnno)
        Me._grbSelezioneParametri.Controls.Add(Me._lblTipologia)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbROSSO)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbBIANCO)
        Me._grbSelezioneParametri.Controls.Add(Me._rdbROSE)
        Me._grbSelezioneParametri.ForeColor = System.Drawing.Color.White
        Me._grbSelezioneParametri.Location = New System.Drawing.Point(12, 115)
        Me._grbSelezioneParametri.Name = "_grbSelezioneParametri"
        Me._grbSelezioneParametri.Size = New System.Drawing.Size(578, 252)
        Me._grbSelezioneParametri.TabIndex = 6
        Me._grbSelezioneParametri.TabStop = False
        Me._grbSelezioneParametri.Text = "   Parametri riordino   "
        '
        '_lblPrz3
        '
        Me._lblPrz3.BackColor = System.Drawing.Color.White
        Me._lblPrz3.ForeColor = System.Drawing.Color.Black
        Me._lblPrz3.Location = New System.Drawing.Point(451, 205)
        Me._lblPrz3.Name = "_lblPrz3"
        Me._lblPrz3.Size = New System.Drawing.Size(100, 20)
        Me._lblPrz3.TabIndex = 31
        Me._lblPrz3.Text = "0"
        Me._lblPrz3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPrz2
        '
        Me._lblPrz2.BackColor = System.Drawing.Color.White
        Me._lblPrz2.ForeColor = System.Drawing.Color.Black
        Me._lblPrz2.Location = New System.Drawing.Point(263, 205)
        Me._lblPrz2.Name = "_lblPrz2"
        Me._lblPrz2.Size = New System.Drawing.Size(100, 20)
        Me._lblPrz2.TabIndex = 30
        Me._lblPrz2.Text = "0"
        Me._lblPrz2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPrz1
        '
        Me._lblPrz1.BackColor = System.Drawing.Color.White
        Me._lblPrz1.ForeColor = System.Drawing.Color.Black
        Me._lblPrz1.Location = New System.Drawing.Point(79, 205)
        Me._lblPrz1.Name = "_lblPrz1"
        Me._lblPrz1.Size = New System.Drawing.Size(100, 20)
        Me._lblPrz1.TabIndex = 29
        Me._lblPrz1.Text = "0"
        Me._lblPrz1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblQta3
        '
        Me._lblQta3.BackColor = System.Drawing.Color.White
        Me._lblQta3.ForeColor = System.Drawing.Color.Black
        Me._lblQta3.Location = New System.Drawing.Point(451, 180)
        Me._lblQta3.Name = "_lblQta3"
        Me._lblQta3.Size = New System.Drawing.Size(100, 20)
        Me._lblQta3.TabIndex = 28
        Me._lblQta3.Text = "0"
        Me._lblQta3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblQta2
        '
        Me._lblQta2.BackColor = System.Drawing.Color.White
        Me._lblQta2.ForeColor = System.Drawing.Color.Black
        Me._lblQta2.Location = New System.Drawing.Point(263, 180)
        Me._lblQta2.Name = "_lblQta2"
        Me._lblQta2.Size = New System.Drawing.Size(100, 20)
        Me._lblQta2.TabIndex = 27
        Me._lblQta2.Text = "0"
        Me._lblQta2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblQta1
        '
        Me._lblQta1.BackColor = System.Drawing.Color.White
        Me._lblQta1.ForeColor = System.Drawing.Color.Black
        Me._lblQta1.Location = New System.Drawing.Point(79, 180)
        Me._lblQta1.Name = "_lblQta1"
        Me._lblQta1.Size = New System.Drawing.Size(100, 20)
        Me._lblQta1.TabIndex = 26
        Me._lblQta1.Text = "0"
        Me._lblQta1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescVolumeBottiglia
        '
        Me._lblDescVolumeBottiglia.AutoSize = True
        Me._lblDescVolumeBottiglia.Location = New System.Drawing.Point(15, 89)
        Me._lblDescVolumeBottiglia.Name = "_lblDescVolumeBottiglia"
        Me._lblDescVolumeBottiglia.Size = New System.Drawing.Size(81, 13)
        Me._lblDescVolumeBottiglia.TabIndex = 7
        Me._lblDescVolumeBottiglia.Text = "Volume bottiglia"
        '
        '_lblDescAnno
        '
        Me._lblDescAnno.AutoSize = True
        Me._lblDescAnno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDescAnno.ForeColor = System.Drawing.Color.White
        Me._lblDescAnno.Location = New System.Drawing.Point(15, 27)
        Me._lblDescAnno.Name = "_lblDescAnno"
        Me._lblDescAnno.Size = New System.Drawing.Size(32, 13)
        Me._lblDescAnno.TabIndex = 4
        Me._lblDescAnno.Text = "Anno"
        '
        '_lblDescTipologia
        '
        Me._lblDescTipologia.AutoSize = True
        Me._lblDescTipologia.Location = New System.Drawing.Point(15, 60)
        Me._lblDescTipologia.Name = "_lblDescTipologia"
        Me._lblDescTipologia.Size = New System.Drawing.Size(50, 13)
        Me._lblDescTipologia.TabIndex = 6
        Me._lblDescTipologia.Text = "Tipologia"
        '
        '_lblDescPrz3
        '
        Me._lblDescPrz3.Location = New System.Drawing.Point(388, 209)
        Me._lblDescPrz3.Name = "_lblDescPrz3"
        Me._lblDescPrz3.Size = New System.Drawing.Size(57, 13)
        Me._lblDescPrz3.TabIndex = 24
        Me._lblDescPrz3.Text = "Prz 3"
        '
        '_lblDescQta3
        '
        Me._lblDescQta3.Location = New System.Drawing.Point(388, 183)
        Me._lblDescQta3.Name = "_lblDescQta3"
        Me._lblDescQta3.Size = New System.Drawing.Size(57, 13)
        Me._lblDescQta3.TabIndex = 22
        Me._lblDescQta3.Text = "Qta 3"
        '
        '_lblDescPrz2
        '
        Me._lblDescPrz2.Location = New System.Drawing.Point(200, 209)
        Me._lblDescPrz2.Name = "_lblDescPrz2"
        Me._lblDescPrz2.Size = New System.Drawing.Size(57, 13)
        Me._lblDescPrz2.TabIndex = 20
        Me._lblDescPrz2.Text = "Prz 2"
        '
        '_lblDescQta2
        '
        Me._lblDescQta2.Location = New System.Drawing.Point(200, 183)
        Me._lblDescQta2.Name = "_lblDescQta2"
        Me._lblDescQta2.Size = New System.Drawing.Size(57, 13)
        Me._lblDescQta2.TabIndex = 18
        Me._lblDescQta2.Text = "Qta 2"
        '
        '_lblDescPrz1
        '
        Me._lblDescPrz1.AutoSize = True
        Me._lblDescPrz1.Location = New System.Drawing.Point(15, 209)
        Me._lblDescPrz1.Name = "_lblDescPrz1"
        Me._lblDescPrz1.Size = New System.Drawing.Size(31, 13)
        Me._lblDescPrz1.TabIndex = 16
        Me._lblDescPrz1.Text = "Prz 1"
        '
        '_lblDescQta1
        '
        Me._lblDescQta1.AutoSize = True
        Me._lblDescQta1.Location = New System.Drawing.Point(15, 183)
        Me._lblDescQta1.Name = "_lblDescQta1"
        Me._lblDescQta1.Size = New System.Drawing.Size(33, 13)
        Me._lblDescQta1.TabIndex = 14
        Me._lblDescQta1.Text = "Qta 1"
        '
        '_chbISCALLANIA
        '
        Me._chbISCALLANIA.AutoSize = True
        Me._chbISCALLANIA.Location = New System.Drawing.Point(448, 111)
        Me._chbISCALLANIA.Name = "_chbISCALLANIA"
        Me._chbISCALLANIA.Size = New System.Drawing.Size(92, 17)
        Me._chbISCALLANIA.TabIndex = 13
        Me._chbISCALLANIA.Text = "ISCALLANIA"
        Me._chbISCALLANIA.UseVisualStyleBackColor = True
        Me._chbISCALLANIA.Visible = False
        '
        '_chbAbilitato
        '
        Me._chbAbilitato.AutoSize = True
        Me._chbAbilitato.Checked = True
        Me._chbAbilitato.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chbAbilitato.Location = New System.Drawing.Point(156, 140)
        Me._chbAbilitato.Name = "_chbAbilitato"
        Me._chbAbilitato.Size = New System.Drawing.Size(15, 14)
        Me._chbAbilitato.TabIndex = 12
        Me._chbAbilitato.UseVisualStyleBackColor = True
        '
        '_lblDescAbilitato
        '
        Me._lblDescAbilitato.AutoSize = True
        Me._lblDescAbilitato.Location = New System.Drawing.Point(15, 141)
        Me._lblDescAbilitato.Name = "_lblDescAbilitato"
        Me._lblDescAbilitato.Size = New System.Drawing.Size(44, 13)
        Me._lblDescAbilitato.TabIndex = 11
        Me._lblDescAbilitato.Text = "Abilitato"
        '
        '_txtRiserva
        '
        Me._txtRiserva.Location = New System.Drawing.Point(156, 112)
        Me._txtRiserva.Name = "_txtRiserva"
        Me._txtRiserva.Size = New System.Drawing.Size(101, 20)
        Me._txtRiserva.TabIndex = 10
        Me._txtRiserva.Text = "000"
        '
        '_lblDescRiserva
        '
        Me._lblDescRiserva.AutoSize = True
        Me._lblDescRiserva.Location = New System.Drawing.Point(15, 115)
        Me._lblDescRiserva.Name = "_lblDescRiserva"
        Me._lblDescRiserva.Size = New System.Drawing.Size(43, 13)
        Me._lblDescRiserva.TabIndex = 9
        Me._lblDescRiserva.Text = "Riserva"
        '
        '_txtVolumeBottiglia
        '
        Me._txtVolumeBottiglia.Location = New System.Drawing.Point(156, 86)
        Me._txtVolumeBottiglia.Name = "_txtVolumeBottiglia"
        Me._txtVolumeBottiglia.Size = New System.Drawing.Size(101, 20)
        Me._txtVolumeBottiglia.TabIndex = 8
        Me._txtVolumeBottiglia.Text = "0000"
        '
        '_txtAnno
        '
        Me._txtAnno.Location = New System.Drawing.Point(156, 24)
        Me._txtAnno.Name = "_txtAnno"
        Me._txtAnno.Size = New System.Drawing.Size(101, 20)
        Me._txtAnno.TabIndex = 5
        Me._txtAnno.Text = "0000"
        '
        '_lblTipologia
        '
        Me._lblTipologia.BackColor = System.Drawing.Color.Red
        Me._lblTipologia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTipologia.ForeColor = System.Drawing.Color.White
        Me._lblTipologia.Location = New System.Drawing.Point(487, 56)
        Me._lblTipologia.Name = "_lblTipologia"
        Me._lblTipologia.Size = New System.Drawing.Size(77, 20)
        Me._lblTipologia.TabIndex = 0
        Me._lblTipologia.Text = "1"
        Me._lblTipologia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTipologia.Visible = False
        '
        '_rdbROSSO
        '
        Me._rdbROSSO.BackColor = System.Drawing.Color.Indigo
        Me._rdbROSSO.Checked = True
        Me._rdbROSSO.ForeColor = System.Drawing.Color.White
        Me._rdbROSSO.Location = New System.Drawing.Point(156, 54)
        Me._rdbROSSO.Name = "_rdbROSSO"
        Me._rdbROSSO.Size = New System.Drawing.Size(85, 24)
        Me._rdbROSSO.TabIndex = 1
        Me._rdbROSSO.TabStop = True
        Me._rdbROSSO.Text = "ROSSO"
        Me._rdbROSSO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbROSSO.UseVisualStyleBackColor = False
        '
        '_rdbBIANCO
        '
        Me._rdbBIANCO.BackColor = System.Drawing.Color.LemonChiffon
        Me._rdbBIANCO.ForeColor = System.Drawing.Color.Black
        Me._rdbBIANCO.Location = New System.Drawing.Point(247, 54)
        Me._rdbBIANCO.Name = "_rdbBIANCO"
        Me._rdbBIANCO.Size = New System.Drawing.Size(85, 24)
        Me._rdbBIANCO.TabIndex = 2
        Me._rdbBIANCO.Text = "BIANCO"
        Me._rdbBIANCO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbBIANCO.UseVisualStyleBackColor = False
        '
        '_rdbROSE
        '
        Me._rdbROSE.BackColor = System.Drawing.Color.Plum
        Me._rdbROSE.ForeColor = System.Drawing.Color.Black
        Me._rdbROSE.Location = New System.Drawing.Point(338, 54)
        Me._rdbROSE.Name = "_rdbROSE"
        Me._rdbROSE.Size = New System.Drawing.Size(85, 24)
        Me._rdbROSE.TabIndex = 3
        Me._rdbROSE.Text = "ROSE'"
        Me._rdbROSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._rdbROSE.UseVisualStyleBackColor = False
        '
        '_grbInformazioniArticolo
        '
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDenominazione)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDescDenominazione)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblCodice)
        Me._grbInformazioniArticolo.Controls.Add(Me._lblDescCodice)
        Me._grbInformazioniArticolo.ForeColor = System.Drawing.Color.White
        Me._grbInformazioniArticolo.Location = New System.Drawing.Point(12, 16)
        Me._grbInformazioniArticolo.Name = "_grbInformazioniArticolo"
        Me._grbInformazioniArticolo.Size = New System.Drawing.Size(578, 93)
        Me._grbInformazioniArticolo.TabIndex = 4
        Me._grbInformazioniArticolo.TabStop = False
        Me._grbInformazioniArticolo.Text = "   Informazioni articolo   "
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me._lblDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDenominazione.ForeColor = System.Drawing.Color.Black
        Me._lblDenominazione.Location = New System.Drawing.Point(178, 53)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(307, 21)
        Me._lblDenominazione.TabIndex = 3
        Me._lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.Location = New System.Drawing.Point(175, 31)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(172, 13)
        Me._lblDescDenominazione.TabIndex = 2
        Me._lblDescDenominazione.Text = "Denominazione"
        '
        '_lblCodice
        '
        Me._lblCodice.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodice.ForeColor = System.Drawing.Color.Black
        Me._lblCodice.Location = New System.Drawing.Point(18, 53)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(147, 21)
        Me._lblCodice.TabIndex = 1
        Me._lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblCodice.Visible = False
        '
        '_lblDescCodice
        '
        Me._lblDescCodice.Location = New System.Drawing.Point(15, 31)
        Me._lblDescCodice.Name = "_lblDescCodice"
        Me._lblDescCodice.Size = New System.Drawing.Size(87, 13)
        Me._lblDescCodice.TabIndex = 0
        Me._lblDescCodice.Text = "Codice"
        Me._lblDescCodice.Visible = False
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnConferma.ForeColor = System.Drawing.Color.White
        Me._btnConferma.Location = New System.Drawing.Point(12, 385)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(72, 32)
        Me._btnConferma.TabIndex = 7
        Me._btnConferma.Text = "Conferma"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnulla.ForeColor = System.Drawing.Color.White
        Me._btnAnnulla.Location = New System.Drawing.Point(90, 385)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._btnAnnulla.TabIndex = 8
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        Me._btnAnnulla.Visible = False
        '
        'A047_ParametriArticoloCallania
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(604, 426)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._grbSelezioneParametri)
        Me.Controls.Add(Me._grbInformazioniArticolo)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbSelezioneParametri.ResumeLayout(False)
        Me._grbSelezioneParametri.PerformLayout()
        Me._grbInformazioniArticolo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _grbSelezioneParametri As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDescAnno As System.Windows.Forms.Label
    Friend WithEvents _lblTipologia As System.Windows.Forms.Label
    Friend WithEvents _rdbROSSO As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbBIANCO As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbROSE As System.Windows.Forms.RadioButton
    Friend WithEvents _grbInformazioniArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblDescDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodice As System.Windows.Forms.Label
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents _txtRiserva As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescRiserva As System.Windows.Forms.Label
    Friend WithEvents _txtVolumeBottiglia As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescVolumeBottiglia As System.Windows.Forms.Label
    Friend WithEvents _lblDescTipologia As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrz1 As System.Windows.Forms.Label
    Friend WithEvents _lblDescQta1 As System.Windows.Forms.Label
    Friend WithEvents _chbISCALLANIA As System.Windows.Forms.CheckBox
    Friend WithEvents _chbAbilitato As System.Windows.Forms.CheckBox
    Friend WithEvents _lblDescAbilitato As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrz3 As System.Windows.Forms.Label
    Friend WithEvents _lblDescQta3 As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrz2 As System.Windows.Forms.Label
    Friend WithEvents _lblDescQta2 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz3 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz2 As System.Windows.Forms.Label
    Friend WithEvents _lblPrz1 As System.Windows.Forms.Label
    Friend WithEvents _lblQta3 As System.Windows.Forms.Label
    Friend WithEvents _lblQta2 As System.Windows.Forms.Label
    Friend WithEvents _lblQta1 As System.Windows.Forms.Label
End Class
