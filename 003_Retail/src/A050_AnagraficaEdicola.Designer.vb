<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A050_AnagraficaEdicola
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._gbInfo = New System.Windows.Forms.GroupBox
        Me._txtNotes = New System.Windows.Forms.TextBox
        Me._lblInfo = New System.Windows.Forms.Label
        Me._gbGiacenza = New System.Windows.Forms.GroupBox
        Me._txtGiacFine = New System.Windows.Forms.TextBox
        Me._lblGiacFine = New System.Windows.Forms.Label
        Me._txtGiacInizio = New System.Windows.Forms.TextBox
        Me._lblGiacInizio = New System.Windows.Forms.Label
        Me._gbDetails = New System.Windows.Forms.GroupBox
        Me._txtImmagine = New System.Windows.Forms.TextBox
        Me._lblImmagine = New System.Windows.Forms.Label
        Me._bnImmagine = New System.Windows.Forms.Button
        Me._gbData = New System.Windows.Forms.GroupBox
        Me._dtpData = New System.Windows.Forms.DateTimePicker
        Me._lbldata = New System.Windows.Forms.Label
        Me._gbRifCodici = New System.Windows.Forms.GroupBox
        Me._txtCodiceInforete = New System.Windows.Forms.TextBox
        Me._lblCodiceInforete = New System.Windows.Forms.Label
        Me._TxtUscita = New System.Windows.Forms.TextBox
        Me._lblAddon = New System.Windows.Forms.Label
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._lblCodiceBarre = New System.Windows.Forms.Label
        Me._gbParametri = New System.Windows.Forms.GroupBox
        Me._txtAgio = New System.Windows.Forms.TextBox
        Me._txtPrezzoVendita = New System.Windows.Forms.TextBox
        Me._txtPrezzoAcquisto = New System.Windows.Forms.TextBox
        Me._lblPrzAcquisto = New System.Windows.Forms.Label
        Me._lblAgio = New System.Windows.Forms.Label
        Me._lblPrzVendita = New System.Windows.Forms.Label
        Me._txtCodicetestata = New System.Windows.Forms.TextBox
        Me._lblCodFornitore = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisci = New System.Windows.Forms.Button
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtPermanenza = New System.Windows.Forms.TextBox
        Me._lblPermanenza = New System.Windows.Forms.Label
        Me._txtUbicazione = New System.Windows.Forms.TextBox
        Me._lblubicazione = New System.Windows.Forms.Label
        Me._txtSottotitolo = New System.Windows.Forms.TextBox
        Me._lblSottotitolo = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._dgv_lista = New System.Windows.Forms.DataGridView
        Me._gbInfo.SuspendLayout()
        Me._gbGiacenza.SuspendLayout()
        Me._gbDetails.SuspendLayout()
        Me._gbData.SuspendLayout()
        Me._gbRifCodici.SuspendLayout()
        Me._gbParametri.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gbInfo
        '
        Me._gbInfo.Controls.Add(Me._txtNotes)
        Me._gbInfo.Controls.Add(Me._lblInfo)
        Me._gbInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbInfo.ForeColor = System.Drawing.Color.White
        Me._gbInfo.Location = New System.Drawing.Point(533, 255)
        Me._gbInfo.Name = "_gbInfo"
        Me._gbInfo.Size = New System.Drawing.Size(151, 301)
        Me._gbInfo.TabIndex = 54
        Me._gbInfo.TabStop = False
        Me._gbInfo.Text = "Info"
        '
        '_txtNotes
        '
        Me._txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNotes.Location = New System.Drawing.Point(9, 31)
        Me._txtNotes.Multiline = True
        Me._txtNotes.Name = "_txtNotes"
        Me._txtNotes.Size = New System.Drawing.Size(131, 264)
        Me._txtNotes.TabIndex = 43
        '
        '_lblInfo
        '
        Me._lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo.ForeColor = System.Drawing.Color.White
        Me._lblInfo.Location = New System.Drawing.Point(6, 15)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(100, 20)
        Me._lblInfo.TabIndex = 42
        Me._lblInfo.Text = "Info Aggiuntive"
        '
        '_gbGiacenza
        '
        Me._gbGiacenza.Controls.Add(Me._txtGiacFine)
        Me._gbGiacenza.Controls.Add(Me._lblGiacFine)
        Me._gbGiacenza.Controls.Add(Me._txtGiacInizio)
        Me._gbGiacenza.Controls.Add(Me._lblGiacInizio)
        Me._gbGiacenza.ForeColor = System.Drawing.Color.White
        Me._gbGiacenza.Location = New System.Drawing.Point(460, 184)
        Me._gbGiacenza.Name = "_gbGiacenza"
        Me._gbGiacenza.Size = New System.Drawing.Size(224, 71)
        Me._gbGiacenza.TabIndex = 53
        Me._gbGiacenza.TabStop = False
        Me._gbGiacenza.Text = "Giacenze"
        '
        '_txtGiacFine
        '
        Me._txtGiacFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGiacFine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGiacFine.Location = New System.Drawing.Point(126, 33)
        Me._txtGiacFine.Name = "_txtGiacFine"
        Me._txtGiacFine.ReadOnly = True
        Me._txtGiacFine.Size = New System.Drawing.Size(86, 20)
        Me._txtGiacFine.TabIndex = 40
        '
        '_lblGiacFine
        '
        Me._lblGiacFine.AutoSize = True
        Me._lblGiacFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacFine.ForeColor = System.Drawing.Color.White
        Me._lblGiacFine.Location = New System.Drawing.Point(124, 16)
        Me._lblGiacFine.Name = "_lblGiacFine"
        Me._lblGiacFine.Size = New System.Drawing.Size(88, 13)
        Me._lblGiacFine.TabIndex = 39
        Me._lblGiacFine.Text = "Giacenza Attuale"
        '
        '_txtGiacInizio
        '
        Me._txtGiacInizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGiacInizio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGiacInizio.Location = New System.Drawing.Point(11, 33)
        Me._txtGiacInizio.Name = "_txtGiacInizio"
        Me._txtGiacInizio.ReadOnly = True
        Me._txtGiacInizio.Size = New System.Drawing.Size(83, 20)
        Me._txtGiacInizio.TabIndex = 38
        '
        '_lblGiacInizio
        '
        Me._lblGiacInizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacInizio.ForeColor = System.Drawing.Color.White
        Me._lblGiacInizio.Location = New System.Drawing.Point(9, 16)
        Me._lblGiacInizio.Name = "_lblGiacInizio"
        Me._lblGiacInizio.Size = New System.Drawing.Size(100, 20)
        Me._lblGiacInizio.TabIndex = 37
        Me._lblGiacInizio.Text = "Giacenza Iniziale"
        '
        '_gbDetails
        '
        Me._gbDetails.Controls.Add(Me._txtImmagine)
        Me._gbDetails.Controls.Add(Me._lblImmagine)
        Me._gbDetails.Controls.Add(Me._bnImmagine)
        Me._gbDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbDetails.ForeColor = System.Drawing.Color.White
        Me._gbDetails.Location = New System.Drawing.Point(12, 184)
        Me._gbDetails.Name = "_gbDetails"
        Me._gbDetails.Size = New System.Drawing.Size(442, 71)
        Me._gbDetails.TabIndex = 52
        Me._gbDetails.TabStop = False
        Me._gbDetails.Text = "Dettagli Touch"
        '
        '_txtImmagine
        '
        Me._txtImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtImmagine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtImmagine.Location = New System.Drawing.Point(10, 34)
        Me._txtImmagine.Name = "_txtImmagine"
        Me._txtImmagine.Size = New System.Drawing.Size(366, 20)
        Me._txtImmagine.TabIndex = 34
        '
        '_lblImmagine
        '
        Me._lblImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblImmagine.ForeColor = System.Drawing.Color.White
        Me._lblImmagine.Location = New System.Drawing.Point(10, 17)
        Me._lblImmagine.Name = "_lblImmagine"
        Me._lblImmagine.Size = New System.Drawing.Size(100, 20)
        Me._lblImmagine.TabIndex = 33
        Me._lblImmagine.Text = "Immagine articolo"
        '
        '_bnImmagine
        '
        Me._bnImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagine.ForeColor = System.Drawing.Color.White
        Me._bnImmagine.Location = New System.Drawing.Point(386, 32)
        Me._bnImmagine.Name = "_bnImmagine"
        Me._bnImmagine.Size = New System.Drawing.Size(43, 23)
        Me._bnImmagine.TabIndex = 35
        Me._bnImmagine.Text = "..."
        '
        '_gbData
        '
        Me._gbData.Controls.Add(Me._dtpData)
        Me._gbData.Controls.Add(Me._lbldata)
        Me._gbData.ForeColor = System.Drawing.Color.White
        Me._gbData.Location = New System.Drawing.Point(460, 111)
        Me._gbData.Name = "_gbData"
        Me._gbData.Size = New System.Drawing.Size(223, 73)
        Me._gbData.TabIndex = 51
        Me._gbData.TabStop = False
        Me._gbData.Text = "Riferimento Data"
        '
        '_dtpData
        '
        Me._dtpData.Location = New System.Drawing.Point(11, 37)
        Me._dtpData.Name = "_dtpData"
        Me._dtpData.Size = New System.Drawing.Size(200, 20)
        Me._dtpData.TabIndex = 31
        '
        '_lbldata
        '
        Me._lbldata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbldata.ForeColor = System.Drawing.Color.White
        Me._lbldata.Location = New System.Drawing.Point(10, 20)
        Me._lbldata.Name = "_lbldata"
        Me._lbldata.Size = New System.Drawing.Size(132, 20)
        Me._lbldata.TabIndex = 30
        Me._lbldata.Text = "Data Pubblicazione"
        '
        '_gbRifCodici
        '
        Me._gbRifCodici.Controls.Add(Me._txtCodiceInforete)
        Me._gbRifCodici.Controls.Add(Me._lblCodiceInforete)
        Me._gbRifCodici.Controls.Add(Me._TxtUscita)
        Me._gbRifCodici.Controls.Add(Me._lblAddon)
        Me._gbRifCodici.Controls.Add(Me._txtCodiceABarre)
        Me._gbRifCodici.Controls.Add(Me._lblCodiceBarre)
        Me._gbRifCodici.ForeColor = System.Drawing.Color.White
        Me._gbRifCodici.Location = New System.Drawing.Point(12, 111)
        Me._gbRifCodici.Name = "_gbRifCodici"
        Me._gbRifCodici.Size = New System.Drawing.Size(442, 73)
        Me._gbRifCodici.TabIndex = 50
        Me._gbRifCodici.TabStop = False
        Me._gbRifCodici.Text = "Riferimento Codici"
        '
        '_txtCodiceInforete
        '
        Me._txtCodiceInforete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceInforete.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceInforete.Location = New System.Drawing.Point(308, 36)
        Me._txtCodiceInforete.Name = "_txtCodiceInforete"
        Me._txtCodiceInforete.ReadOnly = True
        Me._txtCodiceInforete.Size = New System.Drawing.Size(120, 20)
        Me._txtCodiceInforete.TabIndex = 28
        '
        '_lblCodiceInforete
        '
        Me._lblCodiceInforete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceInforete.ForeColor = System.Drawing.Color.White
        Me._lblCodiceInforete.Location = New System.Drawing.Point(306, 19)
        Me._lblCodiceInforete.Name = "_lblCodiceInforete"
        Me._lblCodiceInforete.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceInforete.TabIndex = 27
        Me._lblCodiceInforete.Text = "Codice Uscita"
        '
        '_TxtUscita
        '
        Me._TxtUscita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TxtUscita.Location = New System.Drawing.Point(146, 37)
        Me._TxtUscita.MaxLength = 20
        Me._TxtUscita.Name = "_TxtUscita"
        Me._TxtUscita.Size = New System.Drawing.Size(62, 20)
        Me._TxtUscita.TabIndex = 26
        '
        '_lblAddon
        '
        Me._lblAddon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAddon.ForeColor = System.Drawing.Color.White
        Me._lblAddon.Location = New System.Drawing.Point(145, 20)
        Me._lblAddon.Name = "_lblAddon"
        Me._lblAddon.Size = New System.Drawing.Size(63, 20)
        Me._lblAddon.TabIndex = 25
        Me._lblAddon.Text = "Uscita"
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(10, 36)
        Me._txtCodiceABarre.MaxLength = 20
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(130, 20)
        Me._txtCodiceABarre.TabIndex = 24
        '
        '_lblCodiceBarre
        '
        Me._lblCodiceBarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceBarre.ForeColor = System.Drawing.Color.White
        Me._lblCodiceBarre.Location = New System.Drawing.Point(8, 19)
        Me._lblCodiceBarre.Name = "_lblCodiceBarre"
        Me._lblCodiceBarre.Size = New System.Drawing.Size(132, 20)
        Me._lblCodiceBarre.TabIndex = 23
        Me._lblCodiceBarre.Text = "Codice a barre Testata"
        '
        '_gbParametri
        '
        Me._gbParametri.Controls.Add(Me._txtAgio)
        Me._gbParametri.Controls.Add(Me._txtPrezzoVendita)
        Me._gbParametri.Controls.Add(Me._txtPrezzoAcquisto)
        Me._gbParametri.Controls.Add(Me._lblPrzAcquisto)
        Me._gbParametri.Controls.Add(Me._lblAgio)
        Me._gbParametri.Controls.Add(Me._lblPrzVendita)
        Me._gbParametri.Controls.Add(Me._txtCodicetestata)
        Me._gbParametri.Controls.Add(Me._lblCodFornitore)
        Me._gbParametri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbParametri.ForeColor = System.Drawing.Color.White
        Me._gbParametri.Location = New System.Drawing.Point(460, 1)
        Me._gbParametri.Name = "_gbParametri"
        Me._gbParametri.Size = New System.Drawing.Size(224, 110)
        Me._gbParametri.TabIndex = 49
        Me._gbParametri.TabStop = False
        Me._gbParametri.Text = "Parametri"
        '
        '_txtAgio
        '
        Me._txtAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAgio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAgio.Location = New System.Drawing.Point(90, 76)
        Me._txtAgio.Name = "_txtAgio"
        Me._txtAgio.Size = New System.Drawing.Size(40, 20)
        Me._txtAgio.TabIndex = 19
        Me._txtAgio.Visible = False
        '
        '_txtPrezzoVendita
        '
        Me._txtPrezzoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoVendita.Location = New System.Drawing.Point(12, 76)
        Me._txtPrezzoVendita.Name = "_txtPrezzoVendita"
        Me._txtPrezzoVendita.Size = New System.Drawing.Size(72, 20)
        Me._txtPrezzoVendita.TabIndex = 17
        '
        '_txtPrezzoAcquisto
        '
        Me._txtPrezzoAcquisto.Enabled = False
        Me._txtPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzoAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoAcquisto.Location = New System.Drawing.Point(140, 76)
        Me._txtPrezzoAcquisto.Name = "_txtPrezzoAcquisto"
        Me._txtPrezzoAcquisto.Size = New System.Drawing.Size(72, 20)
        Me._txtPrezzoAcquisto.TabIndex = 21
        '
        '_lblPrzAcquisto
        '
        Me._lblPrzAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblPrzAcquisto.Location = New System.Drawing.Point(138, 59)
        Me._lblPrzAcquisto.Name = "_lblPrzAcquisto"
        Me._lblPrzAcquisto.Size = New System.Drawing.Size(76, 20)
        Me._lblPrzAcquisto.TabIndex = 20
        Me._lblPrzAcquisto.Text = "Prz. acquisto"
        '
        '_lblAgio
        '
        Me._lblAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgio.ForeColor = System.Drawing.Color.White
        Me._lblAgio.Location = New System.Drawing.Point(88, 59)
        Me._lblAgio.Name = "_lblAgio"
        Me._lblAgio.Size = New System.Drawing.Size(50, 20)
        Me._lblAgio.TabIndex = 18
        Me._lblAgio.Text = "AGIO"
        Me._lblAgio.Visible = False
        '
        '_lblPrzVendita
        '
        Me._lblPrzVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzVendita.ForeColor = System.Drawing.Color.White
        Me._lblPrzVendita.Location = New System.Drawing.Point(10, 59)
        Me._lblPrzVendita.Name = "_lblPrzVendita"
        Me._lblPrzVendita.Size = New System.Drawing.Size(64, 20)
        Me._lblPrzVendita.TabIndex = 16
        Me._lblPrzVendita.Text = "Prz. vendita"
        '
        '_txtCodicetestata
        '
        Me._txtCodicetestata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodicetestata.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodicetestata.Location = New System.Drawing.Point(12, 34)
        Me._txtCodicetestata.Name = "_txtCodicetestata"
        Me._txtCodicetestata.ReadOnly = True
        Me._txtCodicetestata.Size = New System.Drawing.Size(120, 20)
        Me._txtCodicetestata.TabIndex = 15
        '
        '_lblCodFornitore
        '
        Me._lblCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodFornitore.Location = New System.Drawing.Point(10, 17)
        Me._lblCodFornitore.Name = "_lblCodFornitore"
        Me._lblCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFornitore.TabIndex = 14
        Me._lblCodFornitore.Text = "Codice Testata"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(614, 562)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 58
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(169, 562)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 57
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(91, 562)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 56
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        Me._bnElimina.Visible = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.Enabled = False
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(11, 562)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisci.TabIndex = 55
        Me._bnInserisci.Text = "Aggiorna"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtPermanenza)
        Me._gbGeneral.Controls.Add(Me._lblPermanenza)
        Me._gbGeneral.Controls.Add(Me._txtUbicazione)
        Me._gbGeneral.Controls.Add(Me._lblubicazione)
        Me._gbGeneral.Controls.Add(Me._txtSottotitolo)
        Me._gbGeneral.Controls.Add(Me._lblSottotitolo)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblTitolo)
        Me._gbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(11, 1)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(443, 110)
        Me._gbGeneral.TabIndex = 48
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Generale"
        '
        '_txtPermanenza
        '
        Me._txtPermanenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPermanenza.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPermanenza.Location = New System.Drawing.Point(349, 76)
        Me._txtPermanenza.MaxLength = 100
        Me._txtPermanenza.Name = "_txtPermanenza"
        Me._txtPermanenza.ReadOnly = True
        Me._txtPermanenza.Size = New System.Drawing.Size(80, 20)
        Me._txtPermanenza.TabIndex = 12
        '
        '_lblPermanenza
        '
        Me._lblPermanenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPermanenza.ForeColor = System.Drawing.Color.White
        Me._lblPermanenza.Location = New System.Drawing.Point(349, 57)
        Me._lblPermanenza.Name = "_lblPermanenza"
        Me._lblPermanenza.Size = New System.Drawing.Size(82, 20)
        Me._lblPermanenza.TabIndex = 11
        Me._lblPermanenza.Text = "Permanenza"
        '
        '_txtUbicazione
        '
        Me._txtUbicazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUbicazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtUbicazione.Location = New System.Drawing.Point(11, 76)
        Me._txtUbicazione.MaxLength = 100
        Me._txtUbicazione.Name = "_txtUbicazione"
        Me._txtUbicazione.Size = New System.Drawing.Size(324, 20)
        Me._txtUbicazione.TabIndex = 10
        '
        '_lblubicazione
        '
        Me._lblubicazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblubicazione.ForeColor = System.Drawing.Color.White
        Me._lblubicazione.Location = New System.Drawing.Point(10, 59)
        Me._lblubicazione.Name = "_lblubicazione"
        Me._lblubicazione.Size = New System.Drawing.Size(76, 20)
        Me._lblubicazione.TabIndex = 9
        Me._lblubicazione.Text = "Ubicazione"
        '
        '_txtSottotitolo
        '
        Me._txtSottotitolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtSottotitolo.Location = New System.Drawing.Point(226, 34)
        Me._txtSottotitolo.MaxLength = 200
        Me._txtSottotitolo.Name = "_txtSottotitolo"
        Me._txtSottotitolo.Size = New System.Drawing.Size(203, 20)
        Me._txtSottotitolo.TabIndex = 8
        '
        '_lblSottotitolo
        '
        Me._lblSottotitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSottotitolo.ForeColor = System.Drawing.Color.White
        Me._lblSottotitolo.Location = New System.Drawing.Point(224, 17)
        Me._lblSottotitolo.Name = "_lblSottotitolo"
        Me._lblSottotitolo.Size = New System.Drawing.Size(182, 20)
        Me._lblSottotitolo.TabIndex = 7
        Me._lblSottotitolo.Text = "SottoTitolo"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 34)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(206, 20)
        Me._txtDenominazione.TabIndex = 3
        '
        '_lblTitolo
        '
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.White
        Me._lblTitolo.Location = New System.Drawing.Point(10, 17)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(101, 20)
        Me._lblTitolo.TabIndex = 2
        Me._lblTitolo.Text = "Titolo"
        '
        '_OpenFile
        '
        Me._OpenFile.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._dgv_lista)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(11, 255)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 301)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.BackgroundColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_lista.Location = New System.Drawing.Point(9, 15)
        Me._dgv_lista.MultiSelect = False
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.Size = New System.Drawing.Size(498, 280)
        Me._dgv_lista.TabIndex = 0
        '
        'A050_AnagraficaEdicola
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(698, 606)
        Me.Controls.Add(Me._gbParametri)
        Me.Controls.Add(Me._gbGeneral)
        Me.Controls.Add(Me._gbData)
        Me.Controls.Add(Me._gbRifCodici)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._gbDetails)
        Me.Controls.Add(Me._gbGiacenza)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._gbInfo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A050_AnagraficaEdicola"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbInfo.ResumeLayout(False)
        Me._gbInfo.PerformLayout()
        Me._gbGiacenza.ResumeLayout(False)
        Me._gbGiacenza.PerformLayout()
        Me._gbDetails.ResumeLayout(False)
        Me._gbDetails.PerformLayout()
        Me._gbData.ResumeLayout(False)
        Me._gbRifCodici.ResumeLayout(False)
        Me._gbRifCodici.PerformLayout()
        Me._gbParametri.ResumeLayout(False)
        Me._gbParametri.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents _txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _gbGiacenza As System.Windows.Forms.GroupBox
    Friend WithEvents _txtGiacFine As System.Windows.Forms.TextBox
    Friend WithEvents _lblGiacFine As System.Windows.Forms.Label
    Friend WithEvents _txtGiacInizio As System.Windows.Forms.TextBox
    Friend WithEvents _lblGiacInizio As System.Windows.Forms.Label
    Friend WithEvents _gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents _txtImmagine As System.Windows.Forms.TextBox
    Friend WithEvents _lblImmagine As System.Windows.Forms.Label
    Friend WithEvents _bnImmagine As System.Windows.Forms.Button
    Friend WithEvents _gbData As System.Windows.Forms.GroupBox
    Friend WithEvents _dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lbldata As System.Windows.Forms.Label
    Friend WithEvents _gbRifCodici As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodiceInforete As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceInforete As System.Windows.Forms.Label
    Friend WithEvents _TxtUscita As System.Windows.Forms.TextBox
    Friend WithEvents _lblAddon As System.Windows.Forms.Label
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceBarre As System.Windows.Forms.Label
    Friend WithEvents _gbParametri As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAgio As System.Windows.Forms.TextBox
    Friend WithEvents _txtPrezzoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtPrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrzAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblAgio As System.Windows.Forms.Label
    Friend WithEvents _lblPrzVendita As System.Windows.Forms.Label
    Friend WithEvents _txtCodicetestata As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFornitore As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents _txtPermanenza As System.Windows.Forms.TextBox
    Friend WithEvents _lblPermanenza As System.Windows.Forms.Label
    Friend WithEvents _txtUbicazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblubicazione As System.Windows.Forms.Label
    Friend WithEvents _txtSottotitolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblSottotitolo As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
End Class
