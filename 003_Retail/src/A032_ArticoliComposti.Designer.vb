<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A032_ArticoliComposti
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
		Me._bnAnnulla = New System.Windows.Forms.Button()
		Me._grbStrutturaArticolo = New System.Windows.Forms.GroupBox()
		Me._gridArticoliFigli = New System.Windows.Forms.DataGrid()
		Me._grbArticoloFiglio = New System.Windows.Forms.GroupBox()
		Me._bnEliminaArticoloFiglio = New System.Windows.Forms.Button()
		Me._txtCodiceArticoloFiglio = New System.Windows.Forms.TextBox()
		Me._bnRicercaArticoloFiglio = New System.Windows.Forms.Button()
		Me._rbCodice = New System.Windows.Forms.RadioButton()
		Me._rbDescrizione = New System.Windows.Forms.RadioButton()
		Me._rbBarCode = New System.Windows.Forms.RadioButton()
		Me._txtScartoArticoloFiglio = New System.Windows.Forms.TextBox()
		Me._txtUnitaArticoloFiglio = New System.Windows.Forms.TextBox()
		Me._txtQuantitaArticoloFiglio = New System.Windows.Forms.TextBox()
		Me._bnInserisciArticoloFiglio = New System.Windows.Forms.Button()
		Me._txtDenominazioneArticoloFiglio = New System.Windows.Forms.TextBox()
		Me._lblScarto = New System.Windows.Forms.Label()
		Me._lblUDM = New System.Windows.Forms.Label()
		Me._lblQuantita = New System.Windows.Forms.Label()
		Me._lblArticoloFiglio = New System.Windows.Forms.Label()
		Me._grbArticoloPadre = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me._txt_przAcquisto = New System.Windows.Forms.TextBox()
		Me._bnRicerca = New System.Windows.Forms.Button()
		Me._txtCodicePadre = New System.Windows.Forms.TextBox()
		Me._txtDenominazionePadre = New System.Windows.Forms.TextBox()
		Me._lblArticoloPadre = New System.Windows.Forms.Label()
		Me._grbStrutturaArticolo.SuspendLayout()
		CType(Me._gridArticoliFigli, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._grbArticoloFiglio.SuspendLayout()
		Me._grbArticoloPadre.SuspendLayout()
		Me.SuspendLayout()
		'
		'_bnAnnulla
		'
		Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._bnAnnulla.ForeColor = System.Drawing.Color.White
		Me._bnAnnulla.Location = New System.Drawing.Point(738, 532)
		Me._bnAnnulla.Name = "_bnAnnulla"
		Me._bnAnnulla.Size = New System.Drawing.Size(90, 34)
		Me._bnAnnulla.TabIndex = 13
		Me._bnAnnulla.Text = "Annulla"
		Me._bnAnnulla.UseVisualStyleBackColor = False
		'
		'_grbStrutturaArticolo
		'
		Me._grbStrutturaArticolo.Controls.Add(Me._gridArticoliFigli)
		Me._grbStrutturaArticolo.ForeColor = System.Drawing.Color.White
		Me._grbStrutturaArticolo.Location = New System.Drawing.Point(13, 163)
		Me._grbStrutturaArticolo.Name = "_grbStrutturaArticolo"
		Me._grbStrutturaArticolo.Size = New System.Drawing.Size(816, 345)
		Me._grbStrutturaArticolo.TabIndex = 12
		Me._grbStrutturaArticolo.TabStop = False
		Me._grbStrutturaArticolo.Text = "Struttura Articolo :"
		'
		'_gridArticoliFigli
		'
		Me._gridArticoliFigli.CaptionVisible = False
		Me._gridArticoliFigli.DataMember = ""
		Me._gridArticoliFigli.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me._gridArticoliFigli.Location = New System.Drawing.Point(11, 21)
		Me._gridArticoliFigli.Name = "_gridArticoliFigli"
		Me._gridArticoliFigli.ReadOnly = True
		Me._gridArticoliFigli.Size = New System.Drawing.Size(791, 308)
		Me._gridArticoliFigli.TabIndex = 240
		'
		'_grbArticoloFiglio
		'
		Me._grbArticoloFiglio.Controls.Add(Me._bnEliminaArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._txtCodiceArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._bnRicercaArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._rbCodice)
		Me._grbArticoloFiglio.Controls.Add(Me._rbDescrizione)
		Me._grbArticoloFiglio.Controls.Add(Me._rbBarCode)
		Me._grbArticoloFiglio.Controls.Add(Me._txtScartoArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._txtUnitaArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._txtQuantitaArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._bnInserisciArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._txtDenominazioneArticoloFiglio)
		Me._grbArticoloFiglio.Controls.Add(Me._lblScarto)
		Me._grbArticoloFiglio.Controls.Add(Me._lblUDM)
		Me._grbArticoloFiglio.Controls.Add(Me._lblQuantita)
		Me._grbArticoloFiglio.Controls.Add(Me._lblArticoloFiglio)
		Me._grbArticoloFiglio.ForeColor = System.Drawing.Color.White
		Me._grbArticoloFiglio.Location = New System.Drawing.Point(321, 15)
		Me._grbArticoloFiglio.Name = "_grbArticoloFiglio"
		Me._grbArticoloFiglio.Size = New System.Drawing.Size(507, 143)
		Me._grbArticoloFiglio.TabIndex = 11
		Me._grbArticoloFiglio.TabStop = False
		Me._grbArticoloFiglio.Text = "Ricerca Articolo Ingrediente :"
		'
		'_bnEliminaArticoloFiglio
		'
		Me._bnEliminaArticoloFiglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._bnEliminaArticoloFiglio.ForeColor = System.Drawing.Color.White
		Me._bnEliminaArticoloFiglio.Location = New System.Drawing.Point(339, 96)
		Me._bnEliminaArticoloFiglio.Name = "_bnEliminaArticoloFiglio"
		Me._bnEliminaArticoloFiglio.Size = New System.Drawing.Size(74, 34)
		Me._bnEliminaArticoloFiglio.TabIndex = 211
		Me._bnEliminaArticoloFiglio.Text = "Elimina"
		Me._bnEliminaArticoloFiglio.UseVisualStyleBackColor = False
		'
		'_txtCodiceArticoloFiglio
		'
		Me._txtCodiceArticoloFiglio.Location = New System.Drawing.Point(12, 110)
		Me._txtCodiceArticoloFiglio.Name = "_txtCodiceArticoloFiglio"
		Me._txtCodiceArticoloFiglio.Size = New System.Drawing.Size(30, 20)
		Me._txtCodiceArticoloFiglio.TabIndex = 205
		Me._txtCodiceArticoloFiglio.Visible = False
		'
		'_bnRicercaArticoloFiglio
		'
		Me._bnRicercaArticoloFiglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._bnRicercaArticoloFiglio.ForeColor = System.Drawing.Color.White
		Me._bnRicercaArticoloFiglio.Location = New System.Drawing.Point(258, 96)
		Me._bnRicercaArticoloFiglio.Name = "_bnRicercaArticoloFiglio"
		Me._bnRicercaArticoloFiglio.Size = New System.Drawing.Size(74, 34)
		Me._bnRicercaArticoloFiglio.TabIndex = 210
		Me._bnRicercaArticoloFiglio.Text = "Ricerca"
		Me._bnRicercaArticoloFiglio.UseVisualStyleBackColor = False
		'
		'_rbCodice
		'
		Me._rbCodice.AutoSize = True
		Me._rbCodice.Location = New System.Drawing.Point(98, 74)
		Me._rbCodice.Name = "_rbCodice"
		Me._rbCodice.Size = New System.Drawing.Size(58, 17)
		Me._rbCodice.TabIndex = 221
		Me._rbCodice.Text = "Codice"
		Me._rbCodice.UseVisualStyleBackColor = True
		'
		'_rbDescrizione
		'
		Me._rbDescrizione.AutoSize = True
		Me._rbDescrizione.Checked = True
		Me._rbDescrizione.Location = New System.Drawing.Point(12, 74)
		Me._rbDescrizione.Name = "_rbDescrizione"
		Me._rbDescrizione.Size = New System.Drawing.Size(80, 17)
		Me._rbDescrizione.TabIndex = 220
		Me._rbDescrizione.TabStop = True
		Me._rbDescrizione.Text = "Descrizione"
		Me._rbDescrizione.UseVisualStyleBackColor = True
		'
		'_rbBarCode
		'
		Me._rbBarCode.AutoSize = True
		Me._rbBarCode.Location = New System.Drawing.Point(162, 74)
		Me._rbBarCode.Name = "_rbBarCode"
		Me._rbBarCode.Size = New System.Drawing.Size(66, 17)
		Me._rbBarCode.TabIndex = 222
		Me._rbBarCode.Text = "BarCode"
		Me._rbBarCode.UseVisualStyleBackColor = True
		'
		'_txtScartoArticoloFiglio
		'
		Me._txtScartoArticoloFiglio.Location = New System.Drawing.Point(389, 37)
		Me._txtScartoArticoloFiglio.Name = "_txtScartoArticoloFiglio"
		Me._txtScartoArticoloFiglio.Size = New System.Drawing.Size(100, 20)
		Me._txtScartoArticoloFiglio.TabIndex = 209
		'
		'_txtUnitaArticoloFiglio
		'
		Me._txtUnitaArticoloFiglio.Location = New System.Drawing.Point(213, 37)
		Me._txtUnitaArticoloFiglio.Name = "_txtUnitaArticoloFiglio"
		Me._txtUnitaArticoloFiglio.Size = New System.Drawing.Size(64, 20)
		Me._txtUnitaArticoloFiglio.TabIndex = 207
		'
		'_txtQuantitaArticoloFiglio
		'
		Me._txtQuantitaArticoloFiglio.Location = New System.Drawing.Point(283, 37)
		Me._txtQuantitaArticoloFiglio.Name = "_txtQuantitaArticoloFiglio"
		Me._txtQuantitaArticoloFiglio.Size = New System.Drawing.Size(100, 20)
		Me._txtQuantitaArticoloFiglio.TabIndex = 208
		'
		'_bnInserisciArticoloFiglio
		'
		Me._bnInserisciArticoloFiglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._bnInserisciArticoloFiglio.ForeColor = System.Drawing.Color.White
		Me._bnInserisciArticoloFiglio.Location = New System.Drawing.Point(419, 96)
		Me._bnInserisciArticoloFiglio.Name = "_bnInserisciArticoloFiglio"
		Me._bnInserisciArticoloFiglio.Size = New System.Drawing.Size(74, 34)
		Me._bnInserisciArticoloFiglio.TabIndex = 212
		Me._bnInserisciArticoloFiglio.Text = "Inserisci"
		Me._bnInserisciArticoloFiglio.UseVisualStyleBackColor = False
		'
		'_txtDenominazioneArticoloFiglio
		'
		Me._txtDenominazioneArticoloFiglio.Location = New System.Drawing.Point(12, 36)
		Me._txtDenominazioneArticoloFiglio.Name = "_txtDenominazioneArticoloFiglio"
		Me._txtDenominazioneArticoloFiglio.Size = New System.Drawing.Size(195, 20)
		Me._txtDenominazioneArticoloFiglio.TabIndex = 206
		'
		'_lblScarto
		'
		Me._lblScarto.AutoSize = True
		Me._lblScarto.Location = New System.Drawing.Point(386, 21)
		Me._lblScarto.Name = "_lblScarto"
		Me._lblScarto.Size = New System.Drawing.Size(94, 13)
		Me._lblScarto.TabIndex = 26
		Me._lblScarto.Text = "Scarto Produzione"
		'
		'_lblUDM
		'
		Me._lblUDM.AutoSize = True
		Me._lblUDM.Location = New System.Drawing.Point(210, 21)
		Me._lblUDM.Name = "_lblUDM"
		Me._lblUDM.Size = New System.Drawing.Size(66, 13)
		Me._lblUDM.TabIndex = 22
		Me._lblUDM.Text = "Unita Misura"
		'
		'_lblQuantita
		'
		Me._lblQuantita.AutoSize = True
		Me._lblQuantita.Location = New System.Drawing.Point(280, 21)
		Me._lblQuantita.Name = "_lblQuantita"
		Me._lblQuantita.Size = New System.Drawing.Size(47, 13)
		Me._lblQuantita.TabIndex = 21
		Me._lblQuantita.Text = "Quantità"
		'
		'_lblArticoloFiglio
		'
		Me._lblArticoloFiglio.AutoSize = True
		Me._lblArticoloFiglio.Location = New System.Drawing.Point(9, 20)
		Me._lblArticoloFiglio.Name = "_lblArticoloFiglio"
		Me._lblArticoloFiglio.Size = New System.Drawing.Size(62, 13)
		Me._lblArticoloFiglio.TabIndex = 16
		Me._lblArticoloFiglio.Text = "Descrizione"
		'
		'_grbArticoloPadre
		'
		Me._grbArticoloPadre.Controls.Add(Me.Label1)
		Me._grbArticoloPadre.Controls.Add(Me._txt_przAcquisto)
		Me._grbArticoloPadre.Controls.Add(Me._bnRicerca)
		Me._grbArticoloPadre.Controls.Add(Me._txtCodicePadre)
		Me._grbArticoloPadre.Controls.Add(Me._txtDenominazionePadre)
		Me._grbArticoloPadre.Controls.Add(Me._lblArticoloPadre)
		Me._grbArticoloPadre.ForeColor = System.Drawing.Color.White
		Me._grbArticoloPadre.Location = New System.Drawing.Point(12, 15)
		Me._grbArticoloPadre.Name = "_grbArticoloPadre"
		Me._grbArticoloPadre.Size = New System.Drawing.Size(303, 143)
		Me._grbArticoloPadre.TabIndex = 10
		Me._grbArticoloPadre.TabStop = False
		Me._grbArticoloPadre.Text = "Ricerca Articolo Composto :"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(9, 58)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(69, 13)
		Me.Label1.TabIndex = 210
		Me.Label1.Text = "Prz. Acquisto"
		'
		'_txt_przAcquisto
		'
		Me._txt_przAcquisto.Location = New System.Drawing.Point(10, 74)
		Me._txt_przAcquisto.Name = "_txt_przAcquisto"
		Me._txt_przAcquisto.ReadOnly = True
		Me._txt_przAcquisto.Size = New System.Drawing.Size(111, 20)
		Me._txt_przAcquisto.TabIndex = 209
		Me._txt_przAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_bnRicerca
		'
		Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._bnRicerca.ForeColor = System.Drawing.Color.White
		Me._bnRicerca.Location = New System.Drawing.Point(220, 96)
		Me._bnRicerca.Name = "_bnRicerca"
		Me._bnRicerca.Size = New System.Drawing.Size(74, 34)
		Me._bnRicerca.TabIndex = 202
		Me._bnRicerca.Text = "Ricerca"
		Me._bnRicerca.UseVisualStyleBackColor = False
		'
		'_txtCodicePadre
		'
		Me._txtCodicePadre.Location = New System.Drawing.Point(12, 110)
		Me._txtCodicePadre.Name = "_txtCodicePadre"
		Me._txtCodicePadre.Size = New System.Drawing.Size(21, 20)
		Me._txtCodicePadre.TabIndex = 200
		Me._txtCodicePadre.Visible = False
		'
		'_txtDenominazionePadre
		'
		Me._txtDenominazionePadre.Location = New System.Drawing.Point(9, 34)
		Me._txtDenominazionePadre.Name = "_txtDenominazionePadre"
		Me._txtDenominazionePadre.Size = New System.Drawing.Size(285, 20)
		Me._txtDenominazionePadre.TabIndex = 201
		'
		'_lblArticoloPadre
		'
		Me._lblArticoloPadre.AutoSize = True
		Me._lblArticoloPadre.Location = New System.Drawing.Point(7, 18)
		Me._lblArticoloPadre.Name = "_lblArticoloPadre"
		Me._lblArticoloPadre.Size = New System.Drawing.Size(62, 13)
		Me._lblArticoloPadre.TabIndex = 10
		Me._lblArticoloPadre.Text = "Descrizione"
		'
		'A032_ArticoliComposti
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.ClientSize = New System.Drawing.Size(843, 578)
		Me.Controls.Add(Me._bnAnnulla)
		Me.Controls.Add(Me._grbStrutturaArticolo)
		Me.Controls.Add(Me._grbArticoloFiglio)
		Me.Controls.Add(Me._grbArticoloPadre)
		Me.ForeColor = System.Drawing.Color.White
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "A032_ArticoliComposti"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me._grbStrutturaArticolo.ResumeLayout(False)
		CType(Me._gridArticoliFigli, System.ComponentModel.ISupportInitialize).EndInit()
		Me._grbArticoloFiglio.ResumeLayout(False)
		Me._grbArticoloFiglio.PerformLayout()
		Me._grbArticoloPadre.ResumeLayout(False)
		Me._grbArticoloPadre.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
	Friend WithEvents _grbStrutturaArticolo As System.Windows.Forms.GroupBox
	Friend WithEvents _gridArticoliFigli As System.Windows.Forms.DataGrid
	Friend WithEvents _grbArticoloFiglio As System.Windows.Forms.GroupBox
	Friend WithEvents _bnEliminaArticoloFiglio As System.Windows.Forms.Button
	Friend WithEvents _txtCodiceArticoloFiglio As System.Windows.Forms.TextBox
	Friend WithEvents _bnRicercaArticoloFiglio As System.Windows.Forms.Button
	Friend WithEvents _rbCodice As System.Windows.Forms.RadioButton
	Friend WithEvents _rbDescrizione As System.Windows.Forms.RadioButton
	Friend WithEvents _rbBarCode As System.Windows.Forms.RadioButton
	Friend WithEvents _txtScartoArticoloFiglio As System.Windows.Forms.TextBox
	Friend WithEvents _txtUnitaArticoloFiglio As System.Windows.Forms.TextBox
	Friend WithEvents _txtQuantitaArticoloFiglio As System.Windows.Forms.TextBox
	Friend WithEvents _bnInserisciArticoloFiglio As System.Windows.Forms.Button
	Friend WithEvents _txtDenominazioneArticoloFiglio As System.Windows.Forms.TextBox
	Friend WithEvents _lblScarto As System.Windows.Forms.Label
	Friend WithEvents _lblUDM As System.Windows.Forms.Label
	Friend WithEvents _lblQuantita As System.Windows.Forms.Label
	Friend WithEvents _lblArticoloFiglio As System.Windows.Forms.Label
	Friend WithEvents _grbArticoloPadre As System.Windows.Forms.GroupBox
	Friend WithEvents _bnRicerca As System.Windows.Forms.Button
	Friend WithEvents _txtCodicePadre As System.Windows.Forms.TextBox
	Friend WithEvents _txtDenominazionePadre As System.Windows.Forms.TextBox
	Friend WithEvents _lblArticoloPadre As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents _txt_przAcquisto As System.Windows.Forms.TextBox
End Class
