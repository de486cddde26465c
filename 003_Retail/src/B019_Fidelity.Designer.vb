<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B019_Fidelity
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

    'NOTA: la procedura che segue è necessaria per la Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._bnAddebitaCNR = New System.Windows.Forms.Button
        Me._bnStampaTagliando = New System.Windows.Forms.Button
        Me._bnAddebitaDocumento = New System.Windows.Forms.Button
        Me._bnAddebitaScontrino = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._grbFidelity = New System.Windows.Forms.GroupBox
        Me._pcbLogoCard = New System.Windows.Forms.PictureBox
        Me._lblRedLed = New System.Windows.Forms.Label
        Me._lblGreenLed = New System.Windows.Forms.Label
        Me._txtResiduoRossaFidelity = New System.Windows.Forms.TextBox
        Me._lblResiduoRossaFidelity = New System.Windows.Forms.Label
        Me._txtBarcode = New System.Windows.Forms.TextBox
        Me._lblBarcode = New System.Windows.Forms.Label
        Me._txtFidoMassimo = New System.Windows.Forms.TextBox
        Me._lblFidoMassimo = New System.Windows.Forms.Label
        Me._txtNuovoValore = New System.Windows.Forms.TextBox
        Me._lblNuovoValore = New System.Windows.Forms.Label
        Me._txtValoreCorrente = New System.Windows.Forms.TextBox
        Me._txtUnitaMisura = New System.Windows.Forms.TextBox
        Me._txtTipologia = New System.Windows.Forms.TextBox
        Me._lblCliente = New System.Windows.Forms.Label
        Me._txtCliente = New System.Windows.Forms.TextBox
        Me._lblValoreCorrente = New System.Windows.Forms.Label
        Me._lblTipologia = New System.Windows.Forms.Label
        Me._lblUnitaMisura = New System.Windows.Forms.Label
        Me._grbRicarica = New System.Windows.Forms.GroupBox
        Me._txtRicarica = New System.Windows.Forms.TextBox
        Me._ctrlTastierino = New Retail.V005_CTRL_Keypad
        Me._bnScaricaSconta = New System.Windows.Forms.Button
        Me._bnCarica = New System.Windows.Forms.Button
        Me._bnScarica = New System.Windows.Forms.Button
        Me._bn_clear_Card = New System.Windows.Forms.Button
        Me._grbFidelity.SuspendLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbRicarica.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnAddebitaCNR
        '
        Me._bnAddebitaCNR.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddebitaCNR.ForeColor = System.Drawing.Color.White
        Me._bnAddebitaCNR.Location = New System.Drawing.Point(12, 340)
        Me._bnAddebitaCNR.Name = "_bnAddebitaCNR"
        Me._bnAddebitaCNR.Size = New System.Drawing.Size(284, 32)
        Me._bnAddebitaCNR.TabIndex = 63
        Me._bnAddebitaCNR.Text = "Addebita corrispettivo non riscosso"
        Me._bnAddebitaCNR.UseVisualStyleBackColor = False
        '
        '_bnStampaTagliando
        '
        Me._bnStampaTagliando.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaTagliando.ForeColor = System.Drawing.Color.White
        Me._bnStampaTagliando.Location = New System.Drawing.Point(346, 302)
        Me._bnStampaTagliando.Name = "_bnStampaTagliando"
        Me._bnStampaTagliando.Size = New System.Drawing.Size(140, 32)
        Me._bnStampaTagliando.TabIndex = 62
        Me._bnStampaTagliando.Text = "Stampa Stato Card"
        Me._bnStampaTagliando.UseVisualStyleBackColor = False
        '
        '_bnAddebitaDocumento
        '
        Me._bnAddebitaDocumento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddebitaDocumento.ForeColor = System.Drawing.Color.White
        Me._bnAddebitaDocumento.Location = New System.Drawing.Point(156, 302)
        Me._bnAddebitaDocumento.Name = "_bnAddebitaDocumento"
        Me._bnAddebitaDocumento.Size = New System.Drawing.Size(140, 32)
        Me._bnAddebitaDocumento.TabIndex = 61
        Me._bnAddebitaDocumento.Text = "Addebita documento"
        Me._bnAddebitaDocumento.UseVisualStyleBackColor = False
        '
        '_bnAddebitaScontrino
        '
        Me._bnAddebitaScontrino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddebitaScontrino.ForeColor = System.Drawing.Color.White
        Me._bnAddebitaScontrino.Location = New System.Drawing.Point(12, 302)
        Me._bnAddebitaScontrino.Name = "_bnAddebitaScontrino"
        Me._bnAddebitaScontrino.Size = New System.Drawing.Size(140, 32)
        Me._bnAddebitaScontrino.TabIndex = 60
        Me._bnAddebitaScontrino.Text = "Addebita scontrino"
        Me._bnAddebitaScontrino.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(519, 302)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(143, 70)
        Me._bnAnnulla.TabIndex = 0
        Me._bnAnnulla.Text = "Chiudi"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_grbFidelity
        '
        Me._grbFidelity.Controls.Add(Me._pcbLogoCard)
        Me._grbFidelity.Controls.Add(Me._lblRedLed)
        Me._grbFidelity.Controls.Add(Me._lblGreenLed)
        Me._grbFidelity.Controls.Add(Me._txtResiduoRossaFidelity)
        Me._grbFidelity.Controls.Add(Me._lblResiduoRossaFidelity)
        Me._grbFidelity.Controls.Add(Me._txtBarcode)
        Me._grbFidelity.Controls.Add(Me._lblBarcode)
        Me._grbFidelity.Controls.Add(Me._txtFidoMassimo)
        Me._grbFidelity.Controls.Add(Me._lblFidoMassimo)
        Me._grbFidelity.Controls.Add(Me._txtNuovoValore)
        Me._grbFidelity.Controls.Add(Me._lblNuovoValore)
        Me._grbFidelity.Controls.Add(Me._txtValoreCorrente)
        Me._grbFidelity.Controls.Add(Me._txtUnitaMisura)
        Me._grbFidelity.Controls.Add(Me._txtTipologia)
        Me._grbFidelity.Controls.Add(Me._lblCliente)
        Me._grbFidelity.Controls.Add(Me._txtCliente)
        Me._grbFidelity.Controls.Add(Me._lblValoreCorrente)
        Me._grbFidelity.Controls.Add(Me._lblTipologia)
        Me._grbFidelity.Controls.Add(Me._lblUnitaMisura)
        Me._grbFidelity.ForeColor = System.Drawing.Color.White
        Me._grbFidelity.Location = New System.Drawing.Point(12, 12)
        Me._grbFidelity.Name = "_grbFidelity"
        Me._grbFidelity.Size = New System.Drawing.Size(284, 277)
        Me._grbFidelity.TabIndex = 58
        Me._grbFidelity.TabStop = False
        Me._grbFidelity.Text = "Dati fidelity"
        '
        '_pcbLogoCard
        '
        Me._pcbLogoCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbLogoCard.Location = New System.Drawing.Point(81, 44)
        Me._pcbLogoCard.Name = "_pcbLogoCard"
        Me._pcbLogoCard.Size = New System.Drawing.Size(30, 33)
        Me._pcbLogoCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pcbLogoCard.TabIndex = 79
        Me._pcbLogoCard.TabStop = False
        '
        '_lblRedLed
        '
        Me._lblRedLed.BackColor = System.Drawing.Color.Red
        Me._lblRedLed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblRedLed.Location = New System.Drawing.Point(81, 24)
        Me._lblRedLed.Name = "_lblRedLed"
        Me._lblRedLed.Size = New System.Drawing.Size(10, 10)
        Me._lblRedLed.TabIndex = 81
        '
        '_lblGreenLed
        '
        Me._lblGreenLed.BackColor = System.Drawing.Color.Lime
        Me._lblGreenLed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGreenLed.Location = New System.Drawing.Point(97, 24)
        Me._lblGreenLed.Name = "_lblGreenLed"
        Me._lblGreenLed.Size = New System.Drawing.Size(10, 10)
        Me._lblGreenLed.TabIndex = 80
        '
        '_txtResiduoRossaFidelity
        '
        Me._txtResiduoRossaFidelity.BackColor = System.Drawing.Color.White
        Me._txtResiduoRossaFidelity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me._txtResiduoRossaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtResiduoRossaFidelity.Location = New System.Drawing.Point(116, 167)
        Me._txtResiduoRossaFidelity.MaxLength = 11
        Me._txtResiduoRossaFidelity.Name = "_txtResiduoRossaFidelity"
        Me._txtResiduoRossaFidelity.ReadOnly = True
        Me._txtResiduoRossaFidelity.Size = New System.Drawing.Size(141, 30)
        Me._txtResiduoRossaFidelity.TabIndex = 78
        '
        '_lblResiduoRossaFidelity
        '
        Me._lblResiduoRossaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblResiduoRossaFidelity.Location = New System.Drawing.Point(15, 167)
        Me._lblResiduoRossaFidelity.Name = "_lblResiduoRossaFidelity"
        Me._lblResiduoRossaFidelity.Size = New System.Drawing.Size(96, 20)
        Me._lblResiduoRossaFidelity.TabIndex = 77
        Me._lblResiduoRossaFidelity.Text = "Nuovo residuo"
        '
        '_txtBarcode
        '
        Me._txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBarcode.ForeColor = System.Drawing.Color.Black
        Me._txtBarcode.Location = New System.Drawing.Point(117, 57)
        Me._txtBarcode.MaxLength = 11
        Me._txtBarcode.Name = "_txtBarcode"
        Me._txtBarcode.Size = New System.Drawing.Size(141, 20)
        Me._txtBarcode.TabIndex = 1
        '
        '_lblBarcode
        '
        Me._lblBarcode.ForeColor = System.Drawing.Color.White
        Me._lblBarcode.Location = New System.Drawing.Point(15, 57)
        Me._lblBarcode.Name = "_lblBarcode"
        Me._lblBarcode.Size = New System.Drawing.Size(83, 20)
        Me._lblBarcode.TabIndex = 76
        Me._lblBarcode.Text = "Barcode"
        '
        '_txtFidoMassimo
        '
        Me._txtFidoMassimo.BackColor = System.Drawing.Color.White
        Me._txtFidoMassimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFidoMassimo.ForeColor = System.Drawing.Color.Black
        Me._txtFidoMassimo.Location = New System.Drawing.Point(116, 137)
        Me._txtFidoMassimo.MaxLength = 11
        Me._txtFidoMassimo.Name = "_txtFidoMassimo"
        Me._txtFidoMassimo.ReadOnly = True
        Me._txtFidoMassimo.Size = New System.Drawing.Size(141, 20)
        Me._txtFidoMassimo.TabIndex = 75
        '
        '_lblFidoMassimo
        '
        Me._lblFidoMassimo.ForeColor = System.Drawing.Color.White
        Me._lblFidoMassimo.Location = New System.Drawing.Point(15, 137)
        Me._lblFidoMassimo.Name = "_lblFidoMassimo"
        Me._lblFidoMassimo.Size = New System.Drawing.Size(83, 20)
        Me._lblFidoMassimo.TabIndex = 74
        Me._lblFidoMassimo.Text = "Fido massimo"
        '
        '_txtNuovoValore
        '
        Me._txtNuovoValore.BackColor = System.Drawing.Color.White
        Me._txtNuovoValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNuovoValore.ForeColor = System.Drawing.Color.Black
        Me._txtNuovoValore.Location = New System.Drawing.Point(116, 235)
        Me._txtNuovoValore.MaxLength = 11
        Me._txtNuovoValore.Name = "_txtNuovoValore"
        Me._txtNuovoValore.ReadOnly = True
        Me._txtNuovoValore.Size = New System.Drawing.Size(141, 30)
        Me._txtNuovoValore.TabIndex = 73
        '
        '_lblNuovoValore
        '
        Me._lblNuovoValore.ForeColor = System.Drawing.Color.White
        Me._lblNuovoValore.Location = New System.Drawing.Point(15, 235)
        Me._lblNuovoValore.Name = "_lblNuovoValore"
        Me._lblNuovoValore.Size = New System.Drawing.Size(83, 35)
        Me._lblNuovoValore.TabIndex = 72
        Me._lblNuovoValore.Text = "Valore dopo addebito"
        '
        '_txtValoreCorrente
        '
        Me._txtValoreCorrente.BackColor = System.Drawing.Color.White
        Me._txtValoreCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtValoreCorrente.ForeColor = System.Drawing.Color.Black
        Me._txtValoreCorrente.Location = New System.Drawing.Point(116, 201)
        Me._txtValoreCorrente.MaxLength = 11
        Me._txtValoreCorrente.Name = "_txtValoreCorrente"
        Me._txtValoreCorrente.ReadOnly = True
        Me._txtValoreCorrente.Size = New System.Drawing.Size(141, 30)
        Me._txtValoreCorrente.TabIndex = 71
        '
        '_txtUnitaMisura
        '
        Me._txtUnitaMisura.BackColor = System.Drawing.Color.White
        Me._txtUnitaMisura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUnitaMisura.ForeColor = System.Drawing.Color.Black
        Me._txtUnitaMisura.Location = New System.Drawing.Point(117, 111)
        Me._txtUnitaMisura.MaxLength = 11
        Me._txtUnitaMisura.Name = "_txtUnitaMisura"
        Me._txtUnitaMisura.ReadOnly = True
        Me._txtUnitaMisura.Size = New System.Drawing.Size(141, 20)
        Me._txtUnitaMisura.TabIndex = 70
        '
        '_txtTipologia
        '
        Me._txtTipologia.BackColor = System.Drawing.Color.White
        Me._txtTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTipologia.ForeColor = System.Drawing.Color.Black
        Me._txtTipologia.Location = New System.Drawing.Point(117, 85)
        Me._txtTipologia.MaxLength = 11
        Me._txtTipologia.Name = "_txtTipologia"
        Me._txtTipologia.ReadOnly = True
        Me._txtTipologia.Size = New System.Drawing.Size(141, 20)
        Me._txtTipologia.TabIndex = 69
        '
        '_lblCliente
        '
        Me._lblCliente.ForeColor = System.Drawing.Color.White
        Me._lblCliente.Location = New System.Drawing.Point(15, 22)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(83, 20)
        Me._lblCliente.TabIndex = 68
        Me._lblCliente.Text = "Cliente"
        '
        '_txtCliente
        '
        Me._txtCliente.BackColor = System.Drawing.Color.White
        Me._txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCliente.ForeColor = System.Drawing.Color.Black
        Me._txtCliente.Location = New System.Drawing.Point(117, 22)
        Me._txtCliente.MaxLength = 11
        Me._txtCliente.Name = "_txtCliente"
        Me._txtCliente.ReadOnly = True
        Me._txtCliente.Size = New System.Drawing.Size(141, 20)
        Me._txtCliente.TabIndex = 64
        '
        '_lblValoreCorrente
        '
        Me._lblValoreCorrente.ForeColor = System.Drawing.Color.White
        Me._lblValoreCorrente.Location = New System.Drawing.Point(15, 201)
        Me._lblValoreCorrente.Name = "_lblValoreCorrente"
        Me._lblValoreCorrente.Size = New System.Drawing.Size(125, 20)
        Me._lblValoreCorrente.TabIndex = 48
        Me._lblValoreCorrente.Text = "Valore corrente"
        '
        '_lblTipologia
        '
        Me._lblTipologia.ForeColor = System.Drawing.Color.White
        Me._lblTipologia.Location = New System.Drawing.Point(15, 85)
        Me._lblTipologia.Name = "_lblTipologia"
        Me._lblTipologia.Size = New System.Drawing.Size(83, 20)
        Me._lblTipologia.TabIndex = 44
        Me._lblTipologia.Text = "Tipologia"
        '
        '_lblUnitaMisura
        '
        Me._lblUnitaMisura.ForeColor = System.Drawing.Color.White
        Me._lblUnitaMisura.Location = New System.Drawing.Point(15, 111)
        Me._lblUnitaMisura.Name = "_lblUnitaMisura"
        Me._lblUnitaMisura.Size = New System.Drawing.Size(83, 20)
        Me._lblUnitaMisura.TabIndex = 58
        Me._lblUnitaMisura.Text = "Carta in"
        '
        '_grbRicarica
        '
        Me._grbRicarica.Controls.Add(Me._txtRicarica)
        Me._grbRicarica.Controls.Add(Me._ctrlTastierino)
        Me._grbRicarica.Controls.Add(Me._bnScaricaSconta)
        Me._grbRicarica.Controls.Add(Me._bnCarica)
        Me._grbRicarica.Controls.Add(Me._bnScarica)
        Me._grbRicarica.ForeColor = System.Drawing.Color.White
        Me._grbRicarica.Location = New System.Drawing.Point(302, 12)
        Me._grbRicarica.Name = "_grbRicarica"
        Me._grbRicarica.Size = New System.Drawing.Size(370, 277)
        Me._grbRicarica.TabIndex = 57
        Me._grbRicarica.TabStop = False
        Me._grbRicarica.Text = "Gestione"
        '
        '_txtRicarica
        '
        Me._txtRicarica.BackColor = System.Drawing.Color.Blue
        Me._txtRicarica.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRicarica.ForeColor = System.Drawing.Color.White
        Me._txtRicarica.Location = New System.Drawing.Point(10, 25)
        Me._txtRicarica.MaxLength = 11
        Me._txtRicarica.Name = "_txtRicarica"
        Me._txtRicarica.ReadOnly = True
        Me._txtRicarica.Size = New System.Drawing.Size(197, 30)
        Me._txtRicarica.TabIndex = 45
        Me._txtRicarica.TabStop = False
        Me._txtRicarica.Text = "0"
        Me._txtRicarica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_ctrlTastierino
        '
        Me._ctrlTastierino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ctrlTastierino.Location = New System.Drawing.Point(8, 68)
        Me._ctrlTastierino.Name = "_ctrlTastierino"
        Me._ctrlTastierino.Size = New System.Drawing.Size(203, 202)
        Me._ctrlTastierino.TabIndex = 75
        Me._ctrlTastierino.Valore = Nothing
        '
        '_bnScaricaSconta
        '
        Me._bnScaricaSconta.BackColor = System.Drawing.Color.MediumBlue
        Me._bnScaricaSconta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScaricaSconta.Location = New System.Drawing.Point(217, 170)
        Me._bnScaricaSconta.Name = "_bnScaricaSconta"
        Me._bnScaricaSconta.Size = New System.Drawing.Size(143, 45)
        Me._bnScaricaSconta.TabIndex = 74
        Me._bnScaricaSconta.Text = "SCARICA CARD E SCONTA"
        Me._bnScaricaSconta.UseVisualStyleBackColor = False
        '
        '_bnCarica
        '
        Me._bnCarica.BackColor = System.Drawing.Color.Red
        Me._bnCarica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCarica.Location = New System.Drawing.Point(217, 72)
        Me._bnCarica.Name = "_bnCarica"
        Me._bnCarica.Size = New System.Drawing.Size(143, 45)
        Me._bnCarica.TabIndex = 72
        Me._bnCarica.Text = "CARICA CARD"
        Me._bnCarica.UseVisualStyleBackColor = False
        '
        '_bnScarica
        '
        Me._bnScarica.BackColor = System.Drawing.Color.Green
        Me._bnScarica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScarica.Location = New System.Drawing.Point(217, 120)
        Me._bnScarica.Name = "_bnScarica"
        Me._bnScarica.Size = New System.Drawing.Size(143, 45)
        Me._bnScarica.TabIndex = 73
        Me._bnScarica.Text = "SCARICA CARD"
        Me._bnScarica.UseVisualStyleBackColor = False
        '
        '_bn_clear_Card
        '
        Me._bn_clear_Card.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_clear_Card.ForeColor = System.Drawing.Color.White
        Me._bn_clear_Card.Location = New System.Drawing.Point(346, 340)
        Me._bn_clear_Card.Name = "_bn_clear_Card"
        Me._bn_clear_Card.Size = New System.Drawing.Size(140, 32)
        Me._bn_clear_Card.TabIndex = 64
        Me._bn_clear_Card.Text = "Clear Card "
        Me._bn_clear_Card.UseVisualStyleBackColor = False
        '
        'B019_Fidelity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(684, 384)
        Me.Controls.Add(Me._bn_clear_Card)
        Me.Controls.Add(Me._bnAddebitaCNR)
        Me.Controls.Add(Me._bnStampaTagliando)
        Me.Controls.Add(Me._bnAddebitaDocumento)
        Me.Controls.Add(Me._bnAddebitaScontrino)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._grbFidelity)
        Me.Controls.Add(Me._grbRicarica)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B019_Fidelity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbFidelity.ResumeLayout(False)
        Me._grbFidelity.PerformLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbRicarica.ResumeLayout(False)
        Me._grbRicarica.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAddebitaCNR As System.Windows.Forms.Button
    Friend WithEvents _bnStampaTagliando As System.Windows.Forms.Button
    Friend WithEvents _bnAddebitaDocumento As System.Windows.Forms.Button
    Friend WithEvents _bnAddebitaScontrino As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _grbFidelity As System.Windows.Forms.GroupBox
    Friend WithEvents _lblRedLed As System.Windows.Forms.Label
    Friend WithEvents _lblGreenLed As System.Windows.Forms.Label
    Friend WithEvents _pcbLogoCard As System.Windows.Forms.PictureBox
    Friend WithEvents _txtResiduoRossaFidelity As System.Windows.Forms.TextBox
    Friend WithEvents _lblResiduoRossaFidelity As System.Windows.Forms.Label
    Friend WithEvents _txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents _lblBarcode As System.Windows.Forms.Label
    Friend WithEvents _txtFidoMassimo As System.Windows.Forms.TextBox
    Friend WithEvents _lblFidoMassimo As System.Windows.Forms.Label
    Friend WithEvents _txtNuovoValore As System.Windows.Forms.TextBox
    Friend WithEvents _lblNuovoValore As System.Windows.Forms.Label
    Friend WithEvents _txtValoreCorrente As System.Windows.Forms.TextBox
    Friend WithEvents _txtUnitaMisura As System.Windows.Forms.TextBox
    Friend WithEvents _txtTipologia As System.Windows.Forms.TextBox
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lblValoreCorrente As System.Windows.Forms.Label
    Friend WithEvents _lblTipologia As System.Windows.Forms.Label
    Friend WithEvents _lblUnitaMisura As System.Windows.Forms.Label
    Friend WithEvents _grbRicarica As System.Windows.Forms.GroupBox
    Friend WithEvents _bnCarica As System.Windows.Forms.Button
    Friend WithEvents _bnScarica As System.Windows.Forms.Button
    Friend WithEvents _bn_clear_Card As System.Windows.Forms.Button
    Friend WithEvents _bnScaricaSconta As System.Windows.Forms.Button
    Friend WithEvents _ctrlTastierino As Retail.V005_CTRL_Keypad
    Friend WithEvents _txtRicarica As System.Windows.Forms.TextBox
End Class
