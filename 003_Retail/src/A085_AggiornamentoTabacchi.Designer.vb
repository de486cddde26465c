<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A085_AggiornamentoTabacchi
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
        Me._grbFiltri = New System.Windows.Forms.GroupBox
        Me._chkAggiornati = New System.Windows.Forms.CheckBox
        Me._chkNonPresenti = New System.Windows.Forms.CheckBox
        Me._chkNonRiusciti = New System.Windows.Forms.CheckBox
        Me._chkDaEseguire = New System.Windows.Forms.CheckBox
        Me._btnImpostaTuttiDaEseguire = New System.Windows.Forms.Button
        Me._btnImpostaRecordDaEseguire = New System.Windows.Forms.Button
        Me._lblElencoRecords = New System.Windows.Forms.Label
        Me._lblElencoFiles = New System.Windows.Forms.Label
        Me._btnRichiamaAggiornamento = New System.Windows.Forms.Button
        Me._lsvRecordAggiornamenti = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me._lsvAggiornamenti = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._bn_stampa_aggiornamento = New System.Windows.Forms.Button
        Me._grbFiltri.SuspendLayout()
        Me.SuspendLayout()
        '
        '_grbFiltri
        '
        Me._grbFiltri.Controls.Add(Me._chkAggiornati)
        Me._grbFiltri.Controls.Add(Me._chkNonPresenti)
        Me._grbFiltri.Controls.Add(Me._chkNonRiusciti)
        Me._grbFiltri.Controls.Add(Me._chkDaEseguire)
        Me._grbFiltri.ForeColor = System.Drawing.Color.White
        Me._grbFiltri.Location = New System.Drawing.Point(648, 213)
        Me._grbFiltri.Name = "_grbFiltri"
        Me._grbFiltri.Size = New System.Drawing.Size(168, 117)
        Me._grbFiltri.TabIndex = 13
        Me._grbFiltri.TabStop = False
        Me._grbFiltri.Text = "Visualizza..."
        '
        '_chkAggiornati
        '
        Me._chkAggiornati.AutoSize = True
        Me._chkAggiornati.Checked = True
        Me._chkAggiornati.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkAggiornati.Location = New System.Drawing.Point(24, 19)
        Me._chkAggiornati.Name = "_chkAggiornati"
        Me._chkAggiornati.Size = New System.Drawing.Size(73, 17)
        Me._chkAggiornati.TabIndex = 0
        Me._chkAggiornati.Text = "Aggiornati"
        Me._chkAggiornati.UseVisualStyleBackColor = True
        '
        '_chkNonPresenti
        '
        Me._chkNonPresenti.AutoSize = True
        Me._chkNonPresenti.Checked = True
        Me._chkNonPresenti.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkNonPresenti.Location = New System.Drawing.Point(24, 42)
        Me._chkNonPresenti.Name = "_chkNonPresenti"
        Me._chkNonPresenti.Size = New System.Drawing.Size(86, 17)
        Me._chkNonPresenti.TabIndex = 1
        Me._chkNonPresenti.Text = "Non presenti"
        Me._chkNonPresenti.UseVisualStyleBackColor = True
        '
        '_chkNonRiusciti
        '
        Me._chkNonRiusciti.AutoSize = True
        Me._chkNonRiusciti.Checked = True
        Me._chkNonRiusciti.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkNonRiusciti.Location = New System.Drawing.Point(24, 65)
        Me._chkNonRiusciti.Name = "_chkNonRiusciti"
        Me._chkNonRiusciti.Size = New System.Drawing.Size(78, 17)
        Me._chkNonRiusciti.TabIndex = 2
        Me._chkNonRiusciti.Text = "Non riusciti"
        Me._chkNonRiusciti.UseVisualStyleBackColor = True
        '
        '_chkDaEseguire
        '
        Me._chkDaEseguire.AutoSize = True
        Me._chkDaEseguire.Checked = True
        Me._chkDaEseguire.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDaEseguire.Location = New System.Drawing.Point(24, 88)
        Me._chkDaEseguire.Name = "_chkDaEseguire"
        Me._chkDaEseguire.Size = New System.Drawing.Size(83, 17)
        Me._chkDaEseguire.TabIndex = 3
        Me._chkDaEseguire.Text = "Da eseguire"
        Me._chkDaEseguire.UseVisualStyleBackColor = True
        '
        '_btnImpostaTuttiDaEseguire
        '
        Me._btnImpostaTuttiDaEseguire.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnImpostaTuttiDaEseguire.Enabled = False
        Me._btnImpostaTuttiDaEseguire.ForeColor = System.Drawing.Color.White
        Me._btnImpostaTuttiDaEseguire.Location = New System.Drawing.Point(648, 339)
        Me._btnImpostaTuttiDaEseguire.Name = "_btnImpostaTuttiDaEseguire"
        Me._btnImpostaTuttiDaEseguire.Size = New System.Drawing.Size(168, 32)
        Me._btnImpostaTuttiDaEseguire.TabIndex = 14
        Me._btnImpostaTuttiDaEseguire.Text = "Imposta tutti da eseguire"
        Me._btnImpostaTuttiDaEseguire.UseVisualStyleBackColor = False
        '
        '_btnImpostaRecordDaEseguire
        '
        Me._btnImpostaRecordDaEseguire.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnImpostaRecordDaEseguire.Enabled = False
        Me._btnImpostaRecordDaEseguire.ForeColor = System.Drawing.Color.White
        Me._btnImpostaRecordDaEseguire.Location = New System.Drawing.Point(648, 377)
        Me._btnImpostaRecordDaEseguire.Name = "_btnImpostaRecordDaEseguire"
        Me._btnImpostaRecordDaEseguire.Size = New System.Drawing.Size(168, 32)
        Me._btnImpostaRecordDaEseguire.TabIndex = 15
        Me._btnImpostaRecordDaEseguire.Text = "Imposta record da eseguire"
        Me._btnImpostaRecordDaEseguire.UseVisualStyleBackColor = False
        '
        '_lblElencoRecords
        '
        Me._lblElencoRecords.AutoSize = True
        Me._lblElencoRecords.Location = New System.Drawing.Point(13, 191)
        Me._lblElencoRecords.Name = "_lblElencoRecords"
        Me._lblElencoRecords.Size = New System.Drawing.Size(120, 13)
        Me._lblElencoRecords.TabIndex = 11
        Me._lblElencoRecords.Text = "Elenco records del file..."
        '
        '_lblElencoFiles
        '
        Me._lblElencoFiles.AutoSize = True
        Me._lblElencoFiles.Location = New System.Drawing.Point(13, 18)
        Me._lblElencoFiles.Name = "_lblElencoFiles"
        Me._lblElencoFiles.Size = New System.Drawing.Size(154, 13)
        Me._lblElencoFiles.TabIndex = 9
        Me._lblElencoFiles.Text = "Elenco files di aggiornamento..."
        '
        '_btnRichiamaAggiornamento
        '
        Me._btnRichiamaAggiornamento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRichiamaAggiornamento.ForeColor = System.Drawing.Color.White
        Me._btnRichiamaAggiornamento.Location = New System.Drawing.Point(16, 433)
        Me._btnRichiamaAggiornamento.Name = "_btnRichiamaAggiornamento"
        Me._btnRichiamaAggiornamento.Size = New System.Drawing.Size(150, 32)
        Me._btnRichiamaAggiornamento.TabIndex = 16
        Me._btnRichiamaAggiornamento.Text = "Richiama aggiornamento"
        Me._btnRichiamaAggiornamento.UseVisualStyleBackColor = False
        '
        '_lsvRecordAggiornamenti
        '
        Me._lsvRecordAggiornamenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me._lsvRecordAggiornamenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvRecordAggiornamenti.FullRowSelect = True
        Me._lsvRecordAggiornamenti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvRecordAggiornamenti.HideSelection = False
        Me._lsvRecordAggiornamenti.Location = New System.Drawing.Point(13, 216)
        Me._lsvRecordAggiornamenti.MultiSelect = False
        Me._lsvRecordAggiornamenti.Name = "_lsvRecordAggiornamenti"
        Me._lsvRecordAggiornamenti.Size = New System.Drawing.Size(615, 193)
        Me._lsvRecordAggiornamenti.TabIndex = 12
        Me._lsvRecordAggiornamenti.UseCompatibleStateImageBehavior = False
        Me._lsvRecordAggiornamenti.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cod. Art. For."
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Prezzo"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Cod. Articolo"
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Articolo"
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Cod. Categoria"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Categoria"
        Me.ColumnHeader9.Width = 120
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Stato"
        Me.ColumnHeader10.Width = 177
        '
        '_lsvAggiornamenti
        '
        Me._lsvAggiornamenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lsvAggiornamenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvAggiornamenti.FullRowSelect = True
        Me._lsvAggiornamenti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvAggiornamenti.HideSelection = False
        Me._lsvAggiornamenti.Location = New System.Drawing.Point(13, 43)
        Me._lsvAggiornamenti.MultiSelect = False
        Me._lsvAggiornamenti.Name = "_lsvAggiornamenti"
        Me._lsvAggiornamenti.Size = New System.Drawing.Size(615, 135)
        Me._lsvAggiornamenti.TabIndex = 10
        Me._lsvAggiornamenti.UseCompatibleStateImageBehavior = False
        Me._lsvAggiornamenti.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nome del file"
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Stato"
        Me.ColumnHeader3.Width = 80
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(744, 433)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 17
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_bn_stampa_aggiornamento
        '
        Me._bn_stampa_aggiornamento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa_aggiornamento.Enabled = False
        Me._bn_stampa_aggiornamento.ForeColor = System.Drawing.Color.White
        Me._bn_stampa_aggiornamento.Location = New System.Drawing.Point(650, 172)
        Me._bn_stampa_aggiornamento.Name = "_bn_stampa_aggiornamento"
        Me._bn_stampa_aggiornamento.Size = New System.Drawing.Size(168, 32)
        Me._bn_stampa_aggiornamento.TabIndex = 18
        Me._bn_stampa_aggiornamento.Text = "Stampa Aggiornamento"
        Me._bn_stampa_aggiornamento.UseVisualStyleBackColor = False
        '
        'A085_AggiornamentoTabacchi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(830, 477)
        Me.Controls.Add(Me._bn_stampa_aggiornamento)
        Me.Controls.Add(Me._grbFiltri)
        Me.Controls.Add(Me._btnImpostaTuttiDaEseguire)
        Me.Controls.Add(Me._btnImpostaRecordDaEseguire)
        Me.Controls.Add(Me._lblElencoRecords)
        Me.Controls.Add(Me._lblElencoFiles)
        Me.Controls.Add(Me._btnRichiamaAggiornamento)
        Me.Controls.Add(Me._lsvRecordAggiornamenti)
        Me.Controls.Add(Me._lsvAggiornamenti)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A085_AggiornamentoTabacchi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbFiltri.ResumeLayout(False)
        Me._grbFiltri.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _grbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _chkAggiornati As System.Windows.Forms.CheckBox
    Friend WithEvents _chkNonPresenti As System.Windows.Forms.CheckBox
    Friend WithEvents _chkNonRiusciti As System.Windows.Forms.CheckBox
    Friend WithEvents _chkDaEseguire As System.Windows.Forms.CheckBox
    Friend WithEvents _btnImpostaTuttiDaEseguire As System.Windows.Forms.Button
    Friend WithEvents _btnImpostaRecordDaEseguire As System.Windows.Forms.Button
    Friend WithEvents _lblElencoRecords As System.Windows.Forms.Label
    Friend WithEvents _lblElencoFiles As System.Windows.Forms.Label
    Friend WithEvents _btnRichiamaAggiornamento As System.Windows.Forms.Button
    Friend WithEvents _lsvRecordAggiornamenti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lsvAggiornamenti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _bn_stampa_aggiornamento As System.Windows.Forms.Button
End Class
