<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B017_SelezioneBuoniPasto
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B017_SelezioneBuoniPasto))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._pbTotaleBuoni = New System.Windows.Forms.PictureBox()
        Me._pbTotale = New System.Windows.Forms.PictureBox()
        Me._gridEmittenti = New System.Windows.Forms.DataGrid()
        Me._gridTagli = New System.Windows.Forms.DataGridView()
        Me._bnListaEmittenti = New System.Windows.Forms.Button()
        Me._gridBuoni = New System.Windows.Forms.DataGridView()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnConferma = New System.Windows.Forms.Button()
        Me._lblEtichetta = New System.Windows.Forms.Label()
        Me._txtResiduo = New System.Windows.Forms.TextBox()
        Me._txtTotaleBuoni = New System.Windows.Forms.TextBox()
        Me._txtTotale = New System.Windows.Forms.TextBox()
        Me._gbNuovo = New System.Windows.Forms.GroupBox()
        Me._bnNuovoTaglio = New System.Windows.Forms.Button()
        Me._bnNuovoEmittente = New System.Windows.Forms.Button()
        Me._txtDescrizione = New System.Windows.Forms.TextBox()
        Me._lblDescrizione = New System.Windows.Forms.Label()
        Me._pbResiduo = New System.Windows.Forms.PictureBox()
        Me._lblEmittente = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DENOMINAZIONE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EMITTENTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAGLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me._pbTotaleBuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbTotale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gridEmittenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gridTagli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gridBuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbNuovo.SuspendLayout()
        CType(Me._pbResiduo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pbTotaleBuoni
        '
        Me._pbTotaleBuoni.BackgroundImage = CType(resources.GetObject("_pbTotaleBuoni.BackgroundImage"), System.Drawing.Image)
        Me._pbTotaleBuoni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbTotaleBuoni.Location = New System.Drawing.Point(456, 94)
        Me._pbTotaleBuoni.Name = "_pbTotaleBuoni"
        Me._pbTotaleBuoni.Size = New System.Drawing.Size(38, 70)
        Me._pbTotaleBuoni.TabIndex = 35
        Me._pbTotaleBuoni.TabStop = False
        '
        '_pbTotale
        '
        Me._pbTotale.BackgroundImage = CType(resources.GetObject("_pbTotale.BackgroundImage"), System.Drawing.Image)
        Me._pbTotale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbTotale.Location = New System.Drawing.Point(456, 18)
        Me._pbTotale.Name = "_pbTotale"
        Me._pbTotale.Size = New System.Drawing.Size(38, 70)
        Me._pbTotale.TabIndex = 34
        Me._pbTotale.TabStop = False
        '
        '_gridEmittenti
        '
        Me._gridEmittenti.CaptionVisible = False
        Me._gridEmittenti.DataMember = ""
        Me._gridEmittenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridEmittenti.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridEmittenti.Location = New System.Drawing.Point(12, 57)
        Me._gridEmittenti.Name = "_gridEmittenti"
        Me._gridEmittenti.ReadOnly = True
        Me._gridEmittenti.Size = New System.Drawing.Size(429, 372)
        Me._gridEmittenti.TabIndex = 25
        '
        '_gridTagli
        '
        Me._gridTagli.AllowUserToAddRows = False
        Me._gridTagli.AllowUserToDeleteRows = False
        Me._gridTagli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridTagli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._gridTagli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DENOMINAZIONE})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._gridTagli.DefaultCellStyle = DataGridViewCellStyle10
        Me._gridTagli.Location = New System.Drawing.Point(12, 57)
        Me._gridTagli.MultiSelect = False
        Me._gridTagli.Name = "_gridTagli"
        Me._gridTagli.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridTagli.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me._gridTagli.RowHeadersVisible = False
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridTagli.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me._gridTagli.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridTagli.RowTemplate.Height = 50
        Me._gridTagli.Size = New System.Drawing.Size(429, 372)
        Me._gridTagli.TabIndex = 26
        '
        '_bnListaEmittenti
        '
        Me._bnListaEmittenti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnListaEmittenti.ForeColor = System.Drawing.Color.White
        Me._bnListaEmittenti.Location = New System.Drawing.Point(363, 20)
        Me._bnListaEmittenti.Name = "_bnListaEmittenti"
        Me._bnListaEmittenti.Size = New System.Drawing.Size(78, 31)
        Me._bnListaEmittenti.TabIndex = 24
        Me._bnListaEmittenti.Text = "Lista"
        Me._bnListaEmittenti.UseVisualStyleBackColor = False
        '
        '_gridBuoni
        '
        Me._gridBuoni.AllowUserToAddRows = False
        Me._gridBuoni.AllowUserToDeleteRows = False
        Me._gridBuoni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridBuoni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._gridBuoni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CODICE, Me.EMITTENTE, Me.TAGLIO})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._gridBuoni.DefaultCellStyle = DataGridViewCellStyle3
        Me._gridBuoni.Location = New System.Drawing.Point(456, 246)
        Me._gridBuoni.MultiSelect = False
        Me._gridBuoni.Name = "_gridBuoni"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._gridBuoni.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._gridBuoni.RowHeadersVisible = False
        Me._gridBuoni.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridBuoni.RowTemplate.Height = 50
        Me._gridBuoni.Size = New System.Drawing.Size(345, 183)
        Me._gridBuoni.TabIndex = 31
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(729, 473)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 33
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(619, 473)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(104, 32)
        Me._bnConferma.TabIndex = 32
        Me._bnConferma.Text = "Torna in Vendita"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_lblEtichetta
        '
        Me._lblEtichetta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEtichetta.Location = New System.Drawing.Point(12, 27)
        Me._lblEtichetta.Name = "_lblEtichetta"
        Me._lblEtichetta.Size = New System.Drawing.Size(86, 23)
        Me._lblEtichetta.TabIndex = 23
        Me._lblEtichetta.Text = "Emittente"
        '
        '_txtResiduo
        '
        Me._txtResiduo.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtResiduo.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtResiduo.Location = New System.Drawing.Point(495, 170)
        Me._txtResiduo.Multiline = True
        Me._txtResiduo.Name = "_txtResiduo"
        Me._txtResiduo.ReadOnly = True
        Me._txtResiduo.Size = New System.Drawing.Size(306, 70)
        Me._txtResiduo.TabIndex = 30
        Me._txtResiduo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtTotaleBuoni
        '
        Me._txtTotaleBuoni.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtTotaleBuoni.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaleBuoni.Location = New System.Drawing.Point(495, 94)
        Me._txtTotaleBuoni.Multiline = True
        Me._txtTotaleBuoni.Name = "_txtTotaleBuoni"
        Me._txtTotaleBuoni.ReadOnly = True
        Me._txtTotaleBuoni.Size = New System.Drawing.Size(306, 70)
        Me._txtTotaleBuoni.TabIndex = 29
        Me._txtTotaleBuoni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtTotale
        '
        Me._txtTotale.BackColor = System.Drawing.Color.DeepSkyBlue
        Me._txtTotale.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotale.Location = New System.Drawing.Point(495, 18)
        Me._txtTotale.Multiline = True
        Me._txtTotale.Name = "_txtTotale"
        Me._txtTotale.ReadOnly = True
        Me._txtTotale.Size = New System.Drawing.Size(306, 70)
        Me._txtTotale.TabIndex = 28
        Me._txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_gbNuovo
        '
        Me._gbNuovo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbNuovo.Controls.Add(Me._bnNuovoTaglio)
        Me._gbNuovo.Controls.Add(Me._bnNuovoEmittente)
        Me._gbNuovo.Controls.Add(Me._txtDescrizione)
        Me._gbNuovo.Controls.Add(Me._lblDescrizione)
        Me._gbNuovo.ForeColor = System.Drawing.Color.White
        Me._gbNuovo.Location = New System.Drawing.Point(12, 435)
        Me._gbNuovo.Name = "_gbNuovo"
        Me._gbNuovo.Size = New System.Drawing.Size(429, 70)
        Me._gbNuovo.TabIndex = 27
        Me._gbNuovo.TabStop = False
        Me._gbNuovo.Text = "Nuovo inserimento "
        '
        '_bnNuovoTaglio
        '
        Me._bnNuovoTaglio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNuovoTaglio.ForeColor = System.Drawing.Color.White
        Me._bnNuovoTaglio.Location = New System.Drawing.Point(351, 27)
        Me._bnNuovoTaglio.Name = "_bnNuovoTaglio"
        Me._bnNuovoTaglio.Size = New System.Drawing.Size(72, 32)
        Me._bnNuovoTaglio.TabIndex = 9
        Me._bnNuovoTaglio.Text = "Taglio"
        Me._bnNuovoTaglio.UseVisualStyleBackColor = False
        '
        '_bnNuovoEmittente
        '
        Me._bnNuovoEmittente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNuovoEmittente.ForeColor = System.Drawing.Color.White
        Me._bnNuovoEmittente.Location = New System.Drawing.Point(273, 27)
        Me._bnNuovoEmittente.Name = "_bnNuovoEmittente"
        Me._bnNuovoEmittente.Size = New System.Drawing.Size(72, 32)
        Me._bnNuovoEmittente.TabIndex = 8
        Me._bnNuovoEmittente.Text = "Emittente"
        Me._bnNuovoEmittente.UseVisualStyleBackColor = False
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Location = New System.Drawing.Point(12, 34)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(255, 20)
        Me._txtDescrizione.TabIndex = 7
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(10, 17)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(100, 20)
        Me._lblDescrizione.TabIndex = 6
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_pbResiduo
        '
        Me._pbResiduo.BackgroundImage = CType(resources.GetObject("_pbResiduo.BackgroundImage"), System.Drawing.Image)
        Me._pbResiduo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbResiduo.Location = New System.Drawing.Point(456, 170)
        Me._pbResiduo.Name = "_pbResiduo"
        Me._pbResiduo.Size = New System.Drawing.Size(38, 70)
        Me._pbResiduo.TabIndex = 36
        Me._pbResiduo.TabStop = False
        '
        '_lblEmittente
        '
        Me._lblEmittente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblEmittente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEmittente.ForeColor = System.Drawing.Color.White
        Me._lblEmittente.Location = New System.Drawing.Point(81, 27)
        Me._lblEmittente.Name = "_lblEmittente"
        Me._lblEmittente.Size = New System.Drawing.Size(276, 23)
        Me._lblEmittente.TabIndex = 37
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODICE"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODICE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 5
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "EMITTENTE"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn2.HeaderText = "EMITTENTE"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 210
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "TAGLIO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn3.HeaderText = "TAGLIO"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.HeaderText = "DENOMINAZIONE"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 380
        '
        'DENOMINAZIONE
        '
        Me.DENOMINAZIONE.DataPropertyName = "DENOMINAZIONE"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        Me.DENOMINAZIONE.DefaultCellStyle = DataGridViewCellStyle9
        Me.DENOMINAZIONE.HeaderText = "DENOMINAZIONE"
        Me.DENOMINAZIONE.Name = "DENOMINAZIONE"
        Me.DENOMINAZIONE.ReadOnly = True
        Me.DENOMINAZIONE.Width = 380
        '
        'CODICE
        '
        Me.CODICE.DataPropertyName = "CODICE"
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        Me.CODICE.DefaultCellStyle = DataGridViewCellStyle13
        Me.CODICE.HeaderText = "CODICE"
        Me.CODICE.Name = "CODICE"
        Me.CODICE.ReadOnly = True
        Me.CODICE.Visible = False
        Me.CODICE.Width = 5
        '
        'EMITTENTE
        '
        Me.EMITTENTE.DataPropertyName = "EMITTENTE"
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        Me.EMITTENTE.DefaultCellStyle = DataGridViewCellStyle14
        Me.EMITTENTE.HeaderText = "EMITTENTE"
        Me.EMITTENTE.Name = "EMITTENTE"
        Me.EMITTENTE.ReadOnly = True
        Me.EMITTENTE.Width = 210
        '
        'TAGLIO
        '
        Me.TAGLIO.DataPropertyName = "TAGLIO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        Me.TAGLIO.DefaultCellStyle = DataGridViewCellStyle15
        Me.TAGLIO.HeaderText = "TAGLIO"
        Me.TAGLIO.Name = "TAGLIO"
        Me.TAGLIO.ReadOnly = True
        Me.TAGLIO.Width = 90
        '
        'B017_SelezioneBuoniPasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(815, 522)
        Me.Controls.Add(Me._lblEmittente)
        Me.Controls.Add(Me._pbTotaleBuoni)
        Me.Controls.Add(Me._pbTotale)
        Me.Controls.Add(Me._gridEmittenti)
        Me.Controls.Add(Me._gridTagli)
        Me.Controls.Add(Me._bnListaEmittenti)
        Me.Controls.Add(Me._gridBuoni)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._lblEtichetta)
        Me.Controls.Add(Me._txtResiduo)
        Me.Controls.Add(Me._txtTotaleBuoni)
        Me.Controls.Add(Me._txtTotale)
        Me.Controls.Add(Me._gbNuovo)
        Me.Controls.Add(Me._pbResiduo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B017_SelezioneBuoniPasto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pbTotaleBuoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbTotale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._gridEmittenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._gridTagli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._gridBuoni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbNuovo.ResumeLayout(False)
        Me._gbNuovo.PerformLayout()
        CType(Me._pbResiduo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _pbTotaleBuoni As System.Windows.Forms.PictureBox
    Friend WithEvents _pbTotale As System.Windows.Forms.PictureBox
    Friend WithEvents _gridEmittenti As System.Windows.Forms.DataGrid
    Friend WithEvents _gridTagli As System.Windows.Forms.DataGridView
    Friend WithEvents _bnListaEmittenti As System.Windows.Forms.Button
    Friend WithEvents _gridBuoni As System.Windows.Forms.DataGridView
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _lblEtichetta As System.Windows.Forms.Label
    Friend WithEvents _txtResiduo As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleBuoni As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents _gbNuovo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnNuovoTaglio As System.Windows.Forms.Button
    Friend WithEvents _bnNuovoEmittente As System.Windows.Forms.Button
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _pbResiduo As System.Windows.Forms.PictureBox
    Friend WithEvents _lblEmittente As System.Windows.Forms.Label
    Friend WithEvents CODICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EMITTENTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TAGLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DENOMINAZIONE As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
