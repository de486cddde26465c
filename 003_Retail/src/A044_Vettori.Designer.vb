<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A044_Vettori
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gbCosti = New System.Windows.Forms.GroupBox
        Me._txtTariffaVettore = New System.Windows.Forms.TextBox
        Me._lblTariffaVettore = New System.Windows.Forms.Label
        Me._gbDatiFiscali = New System.Windows.Forms.GroupBox
        Me._txtPartitaIva = New System.Windows.Forms.TextBox
        Me._txtCodiceFiscale = New System.Windows.Forms.TextBox
        Me._lblPartitaIva = New System.Windows.Forms.Label
        Me._lblCodiceFiscale = New System.Windows.Forms.Label
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._txtMail = New System.Windows.Forms.TextBox
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._txtFax = New System.Windows.Forms.TextBox
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._lblMail = New System.Windows.Forms.Label
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._lblFax = New System.Windows.Forms.Label
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblVia = New System.Windows.Forms.Label
        Me._lblComune = New System.Windows.Forms.Label
        Me._gbAnagrafica = New System.Windows.Forms.GroupBox
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._lblNome = New System.Windows.Forms.Label
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._lblCognome = New System.Windows.Forms.Label
        Me._txtNomeBreve = New System.Windows.Forms.TextBox
        Me._lblNomeBreve = New System.Windows.Forms.Label
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._gbCosti.SuspendLayout()
        Me._gbDatiFiscali.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me._gbAnagrafica.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gbCosti
        '
        Me._gbCosti.Controls.Add(Me._txtTariffaVettore)
        Me._gbCosti.Controls.Add(Me._lblTariffaVettore)
        Me._gbCosti.ForeColor = System.Drawing.Color.White
        Me._gbCosti.Location = New System.Drawing.Point(348, 274)
        Me._gbCosti.Name = "_gbCosti"
        Me._gbCosti.Size = New System.Drawing.Size(189, 67)
        Me._gbCosti.TabIndex = 40
        Me._gbCosti.TabStop = False
        Me._gbCosti.Text = "Costi"
        '
        '_txtTariffaVettore
        '
        Me._txtTariffaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTariffaVettore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtTariffaVettore.Location = New System.Drawing.Point(43, 34)
        Me._txtTariffaVettore.Name = "_txtTariffaVettore"
        Me._txtTariffaVettore.Size = New System.Drawing.Size(100, 20)
        Me._txtTariffaVettore.TabIndex = 32
        '
        '_lblTariffaVettore
        '
        Me._lblTariffaVettore.Location = New System.Drawing.Point(41, 17)
        Me._lblTariffaVettore.Name = "_lblTariffaVettore"
        Me._lblTariffaVettore.Size = New System.Drawing.Size(100, 20)
        Me._lblTariffaVettore.TabIndex = 31
        Me._lblTariffaVettore.Text = "Tariffa Vettore"
        '
        '_gbDatiFiscali
        '
        Me._gbDatiFiscali.Controls.Add(Me._txtPartitaIva)
        Me._gbDatiFiscali.Controls.Add(Me._txtCodiceFiscale)
        Me._gbDatiFiscali.Controls.Add(Me._lblPartitaIva)
        Me._gbDatiFiscali.Controls.Add(Me._lblCodiceFiscale)
        Me._gbDatiFiscali.ForeColor = System.Drawing.Color.White
        Me._gbDatiFiscali.Location = New System.Drawing.Point(12, 274)
        Me._gbDatiFiscali.Name = "_gbDatiFiscali"
        Me._gbDatiFiscali.Size = New System.Drawing.Size(330, 66)
        Me._gbDatiFiscali.TabIndex = 39
        Me._gbDatiFiscali.TabStop = False
        Me._gbDatiFiscali.Text = "Dati Fiscali"
        '
        '_txtPartitaIva
        '
        Me._txtPartitaIva.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPartitaIva.Location = New System.Drawing.Point(12, 34)
        Me._txtPartitaIva.Name = "_txtPartitaIva"
        Me._txtPartitaIva.Size = New System.Drawing.Size(150, 20)
        Me._txtPartitaIva.TabIndex = 27
        '
        '_txtCodiceFiscale
        '
        Me._txtCodiceFiscale.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceFiscale.Location = New System.Drawing.Point(168, 34)
        Me._txtCodiceFiscale.Name = "_txtCodiceFiscale"
        Me._txtCodiceFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodiceFiscale.TabIndex = 29
        '
        '_lblPartitaIva
        '
        Me._lblPartitaIva.Location = New System.Drawing.Point(10, 17)
        Me._lblPartitaIva.Name = "_lblPartitaIva"
        Me._lblPartitaIva.Size = New System.Drawing.Size(100, 20)
        Me._lblPartitaIva.TabIndex = 26
        Me._lblPartitaIva.Text = "Partita IVA"
        '
        '_lblCodiceFiscale
        '
        Me._lblCodiceFiscale.Location = New System.Drawing.Point(166, 17)
        Me._lblCodiceFiscale.Name = "_lblCodiceFiscale"
        Me._lblCodiceFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceFiscale.TabIndex = 28
        Me._lblCodiceFiscale.Text = "Codice Fiscale"
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._txtMail)
        Me._gbRecapiti.Controls.Add(Me._txtCellulare)
        Me._gbRecapiti.Controls.Add(Me._txtFax)
        Me._gbRecapiti.Controls.Add(Me._txtTelefono)
        Me._gbRecapiti.Controls.Add(Me._txtVia)
        Me._gbRecapiti.Controls.Add(Me._lblMail)
        Me._gbRecapiti.Controls.Add(Me._lblCellulare)
        Me._gbRecapiti.Controls.Add(Me._lblFax)
        Me._gbRecapiti.Controls.Add(Me._lblTelefono)
        Me._gbRecapiti.Controls.Add(Me._lblVia)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(12, 163)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(525, 108)
        Me._gbRecapiti.TabIndex = 38
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '
        '_cmbComune
        '
        Me._cmbComune.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbComune.Location = New System.Drawing.Point(312, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 16
        '
        '_txtMail
        '
        Me._txtMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMail.Location = New System.Drawing.Point(327, 76)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(185, 20)
        Me._txtMail.TabIndex = 24
        '
        '_txtCellulare
        '
        Me._txtCellulare.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCellulare.Location = New System.Drawing.Point(222, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 22
        '
        '_txtFax
        '
        Me._txtFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFax.Location = New System.Drawing.Point(116, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 20
        '
        '_txtTelefono
        '
        Me._txtTelefono.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtTelefono.Location = New System.Drawing.Point(10, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 18
        '
        '_txtVia
        '
        Me._txtVia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 14
        '
        '_lblMail
        '
        Me._lblMail.Location = New System.Drawing.Point(325, 59)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 23
        Me._lblMail.Text = "Mail"
        '
        '_lblCellulare
        '
        Me._lblCellulare.Location = New System.Drawing.Point(220, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 21
        Me._lblCellulare.Text = "Cellulare"
        '
        '_lblFax
        '
        Me._lblFax.Location = New System.Drawing.Point(114, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 19
        Me._lblFax.Text = "Fax"
        '
        '_lblTelefono
        '
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 17
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblVia
        '
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 13
        Me._lblVia.Text = "Via"
        '
        '_lblComune
        '
        Me._lblComune.Location = New System.Drawing.Point(310, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 20)
        Me._lblComune.TabIndex = 15
        Me._lblComune.Text = "Comune"
        '
        '_gbAnagrafica
        '
        Me._gbAnagrafica.Controls.Add(Me._txtNome)
        Me._gbAnagrafica.Controls.Add(Me._lblNome)
        Me._gbAnagrafica.Controls.Add(Me._txtCognome)
        Me._gbAnagrafica.Controls.Add(Me._lblCognome)
        Me._gbAnagrafica.Controls.Add(Me._txtNomeBreve)
        Me._gbAnagrafica.Controls.Add(Me._lblNomeBreve)
        Me._gbAnagrafica.Controls.Add(Me._txtCodice)
        Me._gbAnagrafica.Controls.Add(Me._lblCodice)
        Me._gbAnagrafica.Controls.Add(Me._txtDenominazione)
        Me._gbAnagrafica.Controls.Add(Me._lblDenominazione)
        Me._gbAnagrafica.ForeColor = System.Drawing.Color.White
        Me._gbAnagrafica.Location = New System.Drawing.Point(12, 12)
        Me._gbAnagrafica.Name = "_gbAnagrafica"
        Me._gbAnagrafica.Size = New System.Drawing.Size(525, 150)
        Me._gbAnagrafica.TabIndex = 37
        Me._gbAnagrafica.TabStop = False
        Me._gbAnagrafica.Text = "Dati Anagrafici"
        '
        '_txtNome
        '
        Me._txtNome.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 9
        '
        '_lblNome
        '
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 8
        Me._lblNome.Text = "Nome"
        '
        '_txtCognome
        '
        Me._txtCognome.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 7
        '
        '_lblCognome
        '
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 6
        Me._lblCognome.Text = "Cognome"
        '
        '_txtNomeBreve
        '
        Me._txtNomeBreve.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNomeBreve.Location = New System.Drawing.Point(362, 118)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(150, 20)
        Me._txtNomeBreve.TabIndex = 11
        '
        '_lblNomeBreve
        '
        Me._lblNomeBreve.Location = New System.Drawing.Point(360, 101)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 10
        Me._lblNomeBreve.Text = "Nome Breve"
        '
        '_txtCodice
        '
        Me._txtCodice.Enabled = False
        Me._txtCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodice.Location = New System.Drawing.Point(12, 34)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(72, 20)
        Me._txtCodice.TabIndex = 3
        '
        '_lblCodice
        '
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.Text = "Codice"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 5
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 4
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(463, 373)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 44
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 373)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 43
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 373)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 42
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 373)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 41
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A044_Vettori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(552, 419)
        Me.Controls.Add(Me._gbCosti)
        Me.Controls.Add(Me._gbDatiFiscali)
        Me.Controls.Add(Me._gbRecapiti)
        Me.Controls.Add(Me._gbAnagrafica)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A044_Vettori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbCosti.ResumeLayout(False)
        Me._gbCosti.PerformLayout()
        Me._gbDatiFiscali.ResumeLayout(False)
        Me._gbDatiFiscali.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        Me._gbAnagrafica.ResumeLayout(False)
        Me._gbAnagrafica.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbCosti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTariffaVettore As System.Windows.Forms.TextBox
    Friend WithEvents _lblTariffaVettore As System.Windows.Forms.Label
    Friend WithEvents _gbDatiFiscali As System.Windows.Forms.GroupBox
    Friend WithEvents _txtPartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblPartitaIva As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents _gbRecapiti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtMail As System.Windows.Forms.TextBox
    Friend WithEvents _txtCellulare As System.Windows.Forms.TextBox
    Friend WithEvents _txtFax As System.Windows.Forms.TextBox
    Friend WithEvents _txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _lblMail As System.Windows.Forms.Label
    Friend WithEvents _lblCellulare As System.Windows.Forms.Label
    Friend WithEvents _lblFax As System.Windows.Forms.Label
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _cmbComune As System.Windows.Forms.ComboBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _gbAnagrafica As System.Windows.Forms.GroupBox
    Friend WithEvents _txtNome As System.Windows.Forms.TextBox
    Friend WithEvents _lblNome As System.Windows.Forms.Label
    Friend WithEvents _txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents _lblCognome As System.Windows.Forms.Label
    Friend WithEvents _txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents _lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
End Class
