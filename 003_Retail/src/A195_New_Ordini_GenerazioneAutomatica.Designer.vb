<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A195_New_Ordini_GenerazioneAutomatica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere inclusa mediante l'uso Progettazione Windows Form.  
    'Non utilizzare l'editor del codice per la modifica del componente.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A195_New_Ordini_GenerazioneAutomatica))
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnEsegui = New System.Windows.Forms.Button()
        Me._gbTipoCalcolo = New System.Windows.Forms.GroupBox()
        Me._txtGiorniVenduto = New System.Windows.Forms.TextBox()
        Me._bnPiuGiorniVenduto = New System.Windows.Forms.Button()
        Me._bnMenoGiorniVenduto = New System.Windows.Forms.Button()
        Me._lblDescrizioneCalcolo = New System.Windows.Forms.Label()
        Me._rdbVendutoMedio = New System.Windows.Forms.RadioButton()
        Me._rdbOttimizzato = New System.Windows.Forms.RadioButton()
        Me._rdbVenduto = New System.Windows.Forms.RadioButton()
        Me._gbPeriodoAnalisiVendite = New System.Windows.Forms.GroupBox()
        Me._txtGiorniChiusuraPeriodoConsiderato = New System.Windows.Forms.TextBox()
        Me._bnMeno = New System.Windows.Forms.Button()
        Me._bnPiu = New System.Windows.Forms.Button()
        Me._dtpDataFine = New System.Windows.Forms.DateTimePicker()
        Me._lblGiorniVendite = New System.Windows.Forms.Label()
        Me._lblFinePeriodo = New System.Windows.Forms.Label()
        Me._dtpDataInizio = New System.Windows.Forms.DateTimePicker()
        Me._lblInizioPeriodo = New System.Windows.Forms.Label()
        Me._lblGiorniChiusuraAttivita = New System.Windows.Forms.Label()
        Me._bgwGeneraOrdine = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._pct_ok_ins = New System.Windows.Forms.PictureBox()
        Me._pct_ok_qta = New System.Windows.Forms.PictureBox()
        Me._pct_ok_comp = New System.Windows.Forms.PictureBox()
        Me._pct_ok_Stat = New System.Windows.Forms.PictureBox()
        Me._pct_Ins = New System.Windows.Forms.PictureBox()
        Me._pct_Qta = New System.Windows.Forms.PictureBox()
        Me._pct_Comp = New System.Windows.Forms.PictureBox()
        Me._pcb_Stat = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._DtpConsegnaOrdine = New System.Windows.Forms.DateTimePicker()
        Me._lblDataOrdinatoFinoa = New System.Windows.Forms.Label()
        Me._lblDescOrdinatoFinoa = New System.Windows.Forms.Label()
        Me._lblDataConsegnaOrdine = New System.Windows.Forms.Label()
        Me._lblDescDataConsegnaOrdine = New System.Windows.Forms.Label()
        Me._DtpDurataOrdine = New System.Windows.Forms.DateTimePicker()
        Me._txtGiorniCoperturaOrdine = New System.Windows.Forms.TextBox()
        Me._bnMenoCoperturaOrdine = New System.Windows.Forms.Button()
        Me._bnPiuCoperturaOrdine = New System.Windows.Forms.Button()
        Me._txtGiorniConsegnatoIl = New System.Windows.Forms.TextBox()
        Me._bnMenoConsegnatoIl = New System.Windows.Forms.Button()
        Me._bnPiuConsegnatoIl = New System.Windows.Forms.Button()
        Me._chkSwitchModeGiorni = New System.Windows.Forms.CheckBox()
        Me._lblGiorniCopertura = New System.Windows.Forms.Label()
        Me._lblGiorniConsegna = New System.Windows.Forms.Label()
        Me._lblChiusuraPrevista = New System.Windows.Forms.Label()
        Me._txtChiusuraPrevista = New System.Windows.Forms.TextBox()
        Me._bnMenoChiusuraPrevista = New System.Windows.Forms.Button()
        Me._bnPiuChiusuraPrevista = New System.Windows.Forms.Button()
        Me._lblAdeguaImporto = New System.Windows.Forms.Label()
        Me._chkByPassScortaSicurezza = New System.Windows.Forms.CheckBox()
        Me._gbFabbisogno = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me._lbl_Msg = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._txtPLUS_AumentoPerc = New Retail.textBoxCustomPlus(Me.components)
        Me._txtPLUS_Fido = New Retail.textBoxCustomPlus(Me.components)
        Me._chk_RiordinaTutti = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._chkConsideraOrdiniInRicezione = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._gbTipoCalcolo.SuspendLayout()
        Me._gbPeriodoAnalisiVendite.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._pct_ok_ins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_comp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_Stat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Ins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Comp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_Stat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbFabbisogno.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(412, 591)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(111, 36)
        Me._bnAnnulla.TabIndex = 106
        Me._bnAnnulla.Text = "CHIUDI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEsegui
        '
        Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsegui.ForeColor = System.Drawing.Color.White
        Me._bnEsegui.Location = New System.Drawing.Point(8, 591)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(111, 36)
        Me._bnEsegui.TabIndex = 105
        Me._bnEsegui.Text = "ESEGUI"
        Me._bnEsegui.UseVisualStyleBackColor = False
        '
        '_gbTipoCalcolo
        '
        Me._gbTipoCalcolo.Controls.Add(Me._txtGiorniVenduto)
        Me._gbTipoCalcolo.Controls.Add(Me._bnPiuGiorniVenduto)
        Me._gbTipoCalcolo.Controls.Add(Me._bnMenoGiorniVenduto)
        Me._gbTipoCalcolo.Controls.Add(Me._lblDescrizioneCalcolo)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbVendutoMedio)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbOttimizzato)
        Me._gbTipoCalcolo.Controls.Add(Me._rdbVenduto)
        Me._gbTipoCalcolo.ForeColor = System.Drawing.Color.White
        Me._gbTipoCalcolo.Location = New System.Drawing.Point(8, 99)
        Me._gbTipoCalcolo.Name = "_gbTipoCalcolo"
        Me._gbTipoCalcolo.Size = New System.Drawing.Size(515, 107)
        Me._gbTipoCalcolo.TabIndex = 102
        Me._gbTipoCalcolo.TabStop = False
        Me._gbTipoCalcolo.Text = "Tipologia del calcolo di riordino applicato"
        '
        '_txtGiorniVenduto
        '
        Me._txtGiorniVenduto.Location = New System.Drawing.Point(299, 33)
        Me._txtGiorniVenduto.Name = "_txtGiorniVenduto"
        Me._txtGiorniVenduto.Size = New System.Drawing.Size(41, 20)
        Me._txtGiorniVenduto.TabIndex = 37
        Me._txtGiorniVenduto.Text = "0"
        Me._txtGiorniVenduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bnPiuGiorniVenduto
        '
        Me._bnPiuGiorniVenduto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiuGiorniVenduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiuGiorniVenduto.ForeColor = System.Drawing.Color.White
        Me._bnPiuGiorniVenduto.Location = New System.Drawing.Point(340, 32)
        Me._bnPiuGiorniVenduto.Name = "_bnPiuGiorniVenduto"
        Me._bnPiuGiorniVenduto.Size = New System.Drawing.Size(34, 23)
        Me._bnPiuGiorniVenduto.TabIndex = 39
        Me._bnPiuGiorniVenduto.Text = "+"
        Me._bnPiuGiorniVenduto.UseVisualStyleBackColor = False
        '
        '_bnMenoGiorniVenduto
        '
        Me._bnMenoGiorniVenduto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMenoGiorniVenduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMenoGiorniVenduto.ForeColor = System.Drawing.Color.White
        Me._bnMenoGiorniVenduto.Location = New System.Drawing.Point(265, 32)
        Me._bnMenoGiorniVenduto.Name = "_bnMenoGiorniVenduto"
        Me._bnMenoGiorniVenduto.Size = New System.Drawing.Size(34, 23)
        Me._bnMenoGiorniVenduto.TabIndex = 38
        Me._bnMenoGiorniVenduto.Text = "-"
        Me._bnMenoGiorniVenduto.UseVisualStyleBackColor = False
        '
        '_lblDescrizioneCalcolo
        '
        Me._lblDescrizioneCalcolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescrizioneCalcolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescrizioneCalcolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescrizioneCalcolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDescrizioneCalcolo.Location = New System.Drawing.Point(12, 72)
        Me._lblDescrizioneCalcolo.Name = "_lblDescrizioneCalcolo"
        Me._lblDescrizioneCalcolo.Size = New System.Drawing.Size(490, 28)
        Me._lblDescrizioneCalcolo.TabIndex = 16
        Me._lblDescrizioneCalcolo.Text = "Riordina la QUANTITA' VENDUTA di ogni articolo arrotondata alla CONFEZIONE"
        Me._lblDescrizioneCalcolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_rdbVendutoMedio
        '
        Me._rdbVendutoMedio.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbVendutoMedio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._rdbVendutoMedio.Location = New System.Drawing.Point(138, 23)
        Me._rdbVendutoMedio.Name = "_rdbVendutoMedio"
        Me._rdbVendutoMedio.Size = New System.Drawing.Size(110, 41)
        Me._rdbVendutoMedio.TabIndex = 15
        Me._rdbVendutoMedio.Text = "VENDUTO MEDIO PER GIORNI"
        Me._rdbVendutoMedio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbVendutoMedio.UseVisualStyleBackColor = True
        '
        '_rdbOttimizzato
        '
        Me._rdbOttimizzato.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbOttimizzato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._rdbOttimizzato.Location = New System.Drawing.Point(393, 23)
        Me._rdbOttimizzato.Name = "_rdbOttimizzato"
        Me._rdbOttimizzato.Size = New System.Drawing.Size(110, 41)
        Me._rdbOttimizzato.TabIndex = 12
        Me._rdbOttimizzato.Text = "PARAMETRICO"
        Me._rdbOttimizzato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbOttimizzato.UseVisualStyleBackColor = True
        '
        '_rdbVenduto
        '
        Me._rdbVenduto.Appearance = System.Windows.Forms.Appearance.Button
        Me._rdbVenduto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._rdbVenduto.Checked = True
        Me._rdbVenduto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._rdbVenduto.Location = New System.Drawing.Point(10, 23)
        Me._rdbVenduto.Name = "_rdbVenduto"
        Me._rdbVenduto.Size = New System.Drawing.Size(110, 41)
        Me._rdbVenduto.TabIndex = 8
        Me._rdbVenduto.TabStop = True
        Me._rdbVenduto.Text = "SOLO VENDUTO"
        Me._rdbVenduto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rdbVenduto.UseVisualStyleBackColor = False
        '
        '_gbPeriodoAnalisiVendite
        '
        Me._gbPeriodoAnalisiVendite.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._txtGiorniChiusuraPeriodoConsiderato)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._bnMeno)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._bnPiu)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._dtpDataFine)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblGiorniVendite)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblFinePeriodo)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._dtpDataInizio)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblInizioPeriodo)
        Me._gbPeriodoAnalisiVendite.Controls.Add(Me._lblGiorniChiusuraAttivita)
        Me._gbPeriodoAnalisiVendite.ForeColor = System.Drawing.Color.White
        Me._gbPeriodoAnalisiVendite.Location = New System.Drawing.Point(8, 6)
        Me._gbPeriodoAnalisiVendite.Name = "_gbPeriodoAnalisiVendite"
        Me._gbPeriodoAnalisiVendite.Size = New System.Drawing.Size(515, 89)
        Me._gbPeriodoAnalisiVendite.TabIndex = 101
        Me._gbPeriodoAnalisiVendite.TabStop = False
        Me._gbPeriodoAnalisiVendite.Text = "Periodo di analisi delle vendite"
        '
        '_txtGiorniChiusuraPeriodoConsiderato
        '
        Me._txtGiorniChiusuraPeriodoConsiderato.Location = New System.Drawing.Point(286, 51)
        Me._txtGiorniChiusuraPeriodoConsiderato.Name = "_txtGiorniChiusuraPeriodoConsiderato"
        Me._txtGiorniChiusuraPeriodoConsiderato.Size = New System.Drawing.Size(41, 20)
        Me._txtGiorniChiusuraPeriodoConsiderato.TabIndex = 34
        Me._txtGiorniChiusuraPeriodoConsiderato.Text = "0"
        Me._txtGiorniChiusuraPeriodoConsiderato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bnMeno
        '
        Me._bnMeno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMeno.ForeColor = System.Drawing.Color.White
        Me._bnMeno.Location = New System.Drawing.Point(252, 50)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(34, 23)
        Me._bnMeno.TabIndex = 35
        Me._bnMeno.Text = "-"
        Me._bnMeno.UseVisualStyleBackColor = False
        '
        '_bnPiu
        '
        Me._bnPiu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiu.ForeColor = System.Drawing.Color.White
        Me._bnPiu.Location = New System.Drawing.Point(326, 50)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(34, 23)
        Me._bnPiu.TabIndex = 36
        Me._bnPiu.Text = "+"
        Me._bnPiu.UseVisualStyleBackColor = False
        '
        '_dtpDataFine
        '
        Me._dtpDataFine.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtpDataFine.Location = New System.Drawing.Point(127, 51)
        Me._dtpDataFine.Name = "_dtpDataFine"
        Me._dtpDataFine.Size = New System.Drawing.Size(98, 20)
        Me._dtpDataFine.TabIndex = 5
        '
        '_lblGiorniVendite
        '
        Me._lblGiorniVendite.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblGiorniVendite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiorniVendite.ForeColor = System.Drawing.Color.Yellow
        Me._lblGiorniVendite.Location = New System.Drawing.Point(414, 28)
        Me._lblGiorniVendite.Name = "_lblGiorniVendite"
        Me._lblGiorniVendite.Size = New System.Drawing.Size(70, 37)
        Me._lblGiorniVendite.TabIndex = 45
        Me._lblGiorniVendite.Text = "gg 1"
        Me._lblGiorniVendite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblFinePeriodo
        '
        Me._lblFinePeriodo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblFinePeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFinePeriodo.ForeColor = System.Drawing.Color.White
        Me._lblFinePeriodo.Location = New System.Drawing.Point(12, 55)
        Me._lblFinePeriodo.Name = "_lblFinePeriodo"
        Me._lblFinePeriodo.Size = New System.Drawing.Size(130, 16)
        Me._lblFinePeriodo.TabIndex = 4
        Me._lblFinePeriodo.Text = "fino al..."
        '
        '_dtpDataInizio
        '
        Me._dtpDataInizio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtpDataInizio.Location = New System.Drawing.Point(127, 21)
        Me._dtpDataInizio.Name = "_dtpDataInizio"
        Me._dtpDataInizio.Size = New System.Drawing.Size(98, 20)
        Me._dtpDataInizio.TabIndex = 3
        '
        '_lblInizioPeriodo
        '
        Me._lblInizioPeriodo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblInizioPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInizioPeriodo.ForeColor = System.Drawing.Color.White
        Me._lblInizioPeriodo.Location = New System.Drawing.Point(12, 27)
        Me._lblInizioPeriodo.Name = "_lblInizioPeriodo"
        Me._lblInizioPeriodo.Size = New System.Drawing.Size(130, 16)
        Me._lblInizioPeriodo.TabIndex = 2
        Me._lblInizioPeriodo.Text = "Vendite a partire dal..."
        '
        '_lblGiorniChiusuraAttivita
        '
        Me._lblGiorniChiusuraAttivita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblGiorniChiusuraAttivita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiorniChiusuraAttivita.ForeColor = System.Drawing.Color.White
        Me._lblGiorniChiusuraAttivita.Location = New System.Drawing.Point(251, 17)
        Me._lblGiorniChiusuraAttivita.Name = "_lblGiorniChiusuraAttivita"
        Me._lblGiorniChiusuraAttivita.Size = New System.Drawing.Size(111, 32)
        Me._lblGiorniChiusuraAttivita.TabIndex = 6
        Me._lblGiorniChiusuraAttivita.Text = "L'attività è stata chiusa per giorni..."
        '
        '_bgwGeneraOrdine
        '
        Me._bgwGeneraOrdine.WorkerReportsProgress = True
        Me._bgwGeneraOrdine.WorkerSupportsCancellation = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Raccolta Dati Statistici Vendite Prodotti ........."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(20, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(384, 16)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Gestione Prodotti Composti, se presenti ........."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(329, 16)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Calcolo Quantità Effettiva da Riordinare.........."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Controls.Add(Me._pct_ok_ins)
        Me.GroupBox1.Controls.Add(Me._pct_ok_qta)
        Me.GroupBox1.Controls.Add(Me._pct_ok_comp)
        Me.GroupBox1.Controls.Add(Me._pct_ok_Stat)
        Me.GroupBox1.Controls.Add(Me._pct_Ins)
        Me.GroupBox1.Controls.Add(Me._pct_Qta)
        Me.GroupBox1.Controls.Add(Me._pct_Comp)
        Me.GroupBox1.Controls.Add(Me._pcb_Stat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GroupBox1.Location = New System.Drawing.Point(8, 471)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 115)
        Me.GroupBox1.TabIndex = 115
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Avanzamento Processo"
        '
        '_pct_ok_ins
        '
        Me._pct_ok_ins.Image = CType(resources.GetObject("_pct_ok_ins.Image"), System.Drawing.Image)
        Me._pct_ok_ins.Location = New System.Drawing.Point(247, 83)
        Me._pct_ok_ins.Name = "_pct_ok_ins"
        Me._pct_ok_ins.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_ins.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_ins.TabIndex = 124
        Me._pct_ok_ins.TabStop = False
        '
        '_pct_ok_qta
        '
        Me._pct_ok_qta.Image = CType(resources.GetObject("_pct_ok_qta.Image"), System.Drawing.Image)
        Me._pct_ok_qta.Location = New System.Drawing.Point(247, 60)
        Me._pct_ok_qta.Name = "_pct_ok_qta"
        Me._pct_ok_qta.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_qta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_qta.TabIndex = 123
        Me._pct_ok_qta.TabStop = False
        '
        '_pct_ok_comp
        '
        Me._pct_ok_comp.Image = CType(resources.GetObject("_pct_ok_comp.Image"), System.Drawing.Image)
        Me._pct_ok_comp.Location = New System.Drawing.Point(247, 37)
        Me._pct_ok_comp.Name = "_pct_ok_comp"
        Me._pct_ok_comp.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_comp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_comp.TabIndex = 122
        Me._pct_ok_comp.TabStop = False
        '
        '_pct_ok_Stat
        '
        Me._pct_ok_Stat.Image = CType(resources.GetObject("_pct_ok_Stat.Image"), System.Drawing.Image)
        Me._pct_ok_Stat.Location = New System.Drawing.Point(247, 17)
        Me._pct_ok_Stat.Name = "_pct_ok_Stat"
        Me._pct_ok_Stat.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_Stat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_Stat.TabIndex = 121
        Me._pct_ok_Stat.TabStop = False
        '
        '_pct_Ins
        '
        Me._pct_Ins.Image = CType(resources.GetObject("_pct_Ins.Image"), System.Drawing.Image)
        Me._pct_Ins.Location = New System.Drawing.Point(281, 88)
        Me._pct_Ins.Name = "_pct_Ins"
        Me._pct_Ins.Size = New System.Drawing.Size(213, 10)
        Me._pct_Ins.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Ins.TabIndex = 120
        Me._pct_Ins.TabStop = False
        '
        '_pct_Qta
        '
        Me._pct_Qta.Image = CType(resources.GetObject("_pct_Qta.Image"), System.Drawing.Image)
        Me._pct_Qta.Location = New System.Drawing.Point(281, 65)
        Me._pct_Qta.Name = "_pct_Qta"
        Me._pct_Qta.Size = New System.Drawing.Size(213, 10)
        Me._pct_Qta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Qta.TabIndex = 119
        Me._pct_Qta.TabStop = False
        '
        '_pct_Comp
        '
        Me._pct_Comp.Image = CType(resources.GetObject("_pct_Comp.Image"), System.Drawing.Image)
        Me._pct_Comp.Location = New System.Drawing.Point(281, 42)
        Me._pct_Comp.Name = "_pct_Comp"
        Me._pct_Comp.Size = New System.Drawing.Size(213, 10)
        Me._pct_Comp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Comp.TabIndex = 118
        Me._pct_Comp.TabStop = False
        '
        '_pcb_Stat
        '
        Me._pcb_Stat.Image = CType(resources.GetObject("_pcb_Stat.Image"), System.Drawing.Image)
        Me._pcb_Stat.Location = New System.Drawing.Point(280, 23)
        Me._pcb_Stat.Name = "_pcb_Stat"
        Me._pcb_Stat.Size = New System.Drawing.Size(213, 9)
        Me._pcb_Stat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pcb_Stat.TabIndex = 117
        Me._pcb_Stat.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(329, 16)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Inserimento dei Prodotti In Ordine ..................."
        '
        '_DtpConsegnaOrdine
        '
        Me._DtpConsegnaOrdine.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._DtpConsegnaOrdine.Location = New System.Drawing.Point(12, 127)
        Me._DtpConsegnaOrdine.Name = "_DtpConsegnaOrdine"
        Me._DtpConsegnaOrdine.Size = New System.Drawing.Size(107, 20)
        Me._DtpConsegnaOrdine.TabIndex = 20
        '
        '_lblDataOrdinatoFinoa
        '
        Me._lblDataOrdinatoFinoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataOrdinatoFinoa.ForeColor = System.Drawing.Color.White
        Me._lblDataOrdinatoFinoa.Location = New System.Drawing.Point(9, 25)
        Me._lblDataOrdinatoFinoa.Name = "_lblDataOrdinatoFinoa"
        Me._lblDataOrdinatoFinoa.Size = New System.Drawing.Size(216, 16)
        Me._lblDataOrdinatoFinoa.TabIndex = 16
        Me._lblDataOrdinatoFinoa.Text = "L'ORDINATO deve coprire fino a :"
        '
        '_lblDescOrdinatoFinoa
        '
        Me._lblDescOrdinatoFinoa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDescOrdinatoFinoa.ForeColor = System.Drawing.Color.White
        Me._lblDescOrdinatoFinoa.Location = New System.Drawing.Point(9, 38)
        Me._lblDescOrdinatoFinoa.Name = "_lblDescOrdinatoFinoa"
        Me._lblDescOrdinatoFinoa.Size = New System.Drawing.Size(234, 13)
        Me._lblDescOrdinatoFinoa.TabIndex = 18
        Me._lblDescOrdinatoFinoa.Text = "(Data del prossimo ordine a questo fornitore)"
        '
        '_lblDataConsegnaOrdine
        '
        Me._lblDataConsegnaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDataConsegnaOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataConsegnaOrdine.ForeColor = System.Drawing.Color.White
        Me._lblDataConsegnaOrdine.Location = New System.Drawing.Point(9, 93)
        Me._lblDataConsegnaOrdine.Name = "_lblDataConsegnaOrdine"
        Me._lblDataConsegnaOrdine.Size = New System.Drawing.Size(214, 16)
        Me._lblDataConsegnaOrdine.TabIndex = 19
        Me._lblDataConsegnaOrdine.Text = "L'ORDINE sarà consegnato il :"
        '
        '_lblDescDataConsegnaOrdine
        '
        Me._lblDescDataConsegnaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDescDataConsegnaOrdine.ForeColor = System.Drawing.Color.White
        Me._lblDescDataConsegnaOrdine.Location = New System.Drawing.Point(9, 108)
        Me._lblDescDataConsegnaOrdine.Name = "_lblDescDataConsegnaOrdine"
        Me._lblDescDataConsegnaOrdine.Size = New System.Drawing.Size(234, 13)
        Me._lblDescDataConsegnaOrdine.TabIndex = 21
        Me._lblDescDataConsegnaOrdine.Text = "(Data di arrivo effettivo della merce ordinata)"
        '
        '_DtpDurataOrdine
        '
        Me._DtpDurataOrdine.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._DtpDurataOrdine.Location = New System.Drawing.Point(15, 57)
        Me._DtpDurataOrdine.Name = "_DtpDurataOrdine"
        Me._DtpDurataOrdine.Size = New System.Drawing.Size(104, 20)
        Me._DtpDurataOrdine.TabIndex = 17
        '
        '_txtGiorniCoperturaOrdine
        '
        Me._txtGiorniCoperturaOrdine.Location = New System.Drawing.Point(45, 56)
        Me._txtGiorniCoperturaOrdine.Name = "_txtGiorniCoperturaOrdine"
        Me._txtGiorniCoperturaOrdine.Size = New System.Drawing.Size(41, 20)
        Me._txtGiorniCoperturaOrdine.TabIndex = 37
        Me._txtGiorniCoperturaOrdine.Text = "0"
        Me._txtGiorniCoperturaOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtGiorniCoperturaOrdine.Visible = False
        '
        '_bnMenoCoperturaOrdine
        '
        Me._bnMenoCoperturaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMenoCoperturaOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMenoCoperturaOrdine.ForeColor = System.Drawing.Color.White
        Me._bnMenoCoperturaOrdine.Location = New System.Drawing.Point(12, 55)
        Me._bnMenoCoperturaOrdine.Name = "_bnMenoCoperturaOrdine"
        Me._bnMenoCoperturaOrdine.Size = New System.Drawing.Size(34, 23)
        Me._bnMenoCoperturaOrdine.TabIndex = 38
        Me._bnMenoCoperturaOrdine.Text = "-"
        Me._bnMenoCoperturaOrdine.UseVisualStyleBackColor = False
        Me._bnMenoCoperturaOrdine.Visible = False
        '
        '_bnPiuCoperturaOrdine
        '
        Me._bnPiuCoperturaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiuCoperturaOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiuCoperturaOrdine.ForeColor = System.Drawing.Color.White
        Me._bnPiuCoperturaOrdine.Location = New System.Drawing.Point(85, 55)
        Me._bnPiuCoperturaOrdine.Name = "_bnPiuCoperturaOrdine"
        Me._bnPiuCoperturaOrdine.Size = New System.Drawing.Size(34, 23)
        Me._bnPiuCoperturaOrdine.TabIndex = 39
        Me._bnPiuCoperturaOrdine.Text = "+"
        Me._bnPiuCoperturaOrdine.UseVisualStyleBackColor = False
        Me._bnPiuCoperturaOrdine.Visible = False
        '
        '_txtGiorniConsegnatoIl
        '
        Me._txtGiorniConsegnatoIl.Location = New System.Drawing.Point(44, 127)
        Me._txtGiorniConsegnatoIl.Name = "_txtGiorniConsegnatoIl"
        Me._txtGiorniConsegnatoIl.Size = New System.Drawing.Size(41, 20)
        Me._txtGiorniConsegnatoIl.TabIndex = 40
        Me._txtGiorniConsegnatoIl.Text = "0"
        Me._txtGiorniConsegnatoIl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtGiorniConsegnatoIl.Visible = False
        '
        '_bnMenoConsegnatoIl
        '
        Me._bnMenoConsegnatoIl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMenoConsegnatoIl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMenoConsegnatoIl.ForeColor = System.Drawing.Color.White
        Me._bnMenoConsegnatoIl.Location = New System.Drawing.Point(10, 125)
        Me._bnMenoConsegnatoIl.Name = "_bnMenoConsegnatoIl"
        Me._bnMenoConsegnatoIl.Size = New System.Drawing.Size(34, 23)
        Me._bnMenoConsegnatoIl.TabIndex = 41
        Me._bnMenoConsegnatoIl.Text = "-"
        Me._bnMenoConsegnatoIl.UseVisualStyleBackColor = False
        Me._bnMenoConsegnatoIl.Visible = False
        '
        '_bnPiuConsegnatoIl
        '
        Me._bnPiuConsegnatoIl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiuConsegnatoIl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiuConsegnatoIl.ForeColor = System.Drawing.Color.White
        Me._bnPiuConsegnatoIl.Location = New System.Drawing.Point(85, 125)
        Me._bnPiuConsegnatoIl.Name = "_bnPiuConsegnatoIl"
        Me._bnPiuConsegnatoIl.Size = New System.Drawing.Size(34, 23)
        Me._bnPiuConsegnatoIl.TabIndex = 42
        Me._bnPiuConsegnatoIl.Text = "+"
        Me._bnPiuConsegnatoIl.UseVisualStyleBackColor = False
        Me._bnPiuConsegnatoIl.Visible = False
        '
        '_chkSwitchModeGiorni
        '
        Me._chkSwitchModeGiorni.AutoSize = True
        Me._chkSwitchModeGiorni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkSwitchModeGiorni.Checked = True
        Me._chkSwitchModeGiorni.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkSwitchModeGiorni.ForeColor = System.Drawing.Color.White
        Me._chkSwitchModeGiorni.Location = New System.Drawing.Point(12, 22)
        Me._chkSwitchModeGiorni.Name = "_chkSwitchModeGiorni"
        Me._chkSwitchModeGiorni.Size = New System.Drawing.Size(15, 14)
        Me._chkSwitchModeGiorni.TabIndex = 43
        Me._chkSwitchModeGiorni.UseVisualStyleBackColor = False
        '
        '_lblGiorniCopertura
        '
        Me._lblGiorniCopertura.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblGiorniCopertura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiorniCopertura.ForeColor = System.Drawing.Color.White
        Me._lblGiorniCopertura.Location = New System.Drawing.Point(121, 61)
        Me._lblGiorniCopertura.Name = "_lblGiorniCopertura"
        Me._lblGiorniCopertura.Size = New System.Drawing.Size(57, 16)
        Me._lblGiorniCopertura.TabIndex = 44
        Me._lblGiorniCopertura.Text = "gg 1"
        Me._lblGiorniCopertura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblGiorniConsegna
        '
        Me._lblGiorniConsegna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblGiorniConsegna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiorniConsegna.ForeColor = System.Drawing.Color.White
        Me._lblGiorniConsegna.Location = New System.Drawing.Point(121, 129)
        Me._lblGiorniConsegna.Name = "_lblGiorniConsegna"
        Me._lblGiorniConsegna.Size = New System.Drawing.Size(57, 16)
        Me._lblGiorniConsegna.TabIndex = 45
        Me._lblGiorniConsegna.Text = "gg 0"
        Me._lblGiorniConsegna.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblChiusuraPrevista
        '
        Me._lblChiusuraPrevista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblChiusuraPrevista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblChiusuraPrevista.ForeColor = System.Drawing.Color.White
        Me._lblChiusuraPrevista.Location = New System.Drawing.Point(247, 25)
        Me._lblChiusuraPrevista.Name = "_lblChiusuraPrevista"
        Me._lblChiusuraPrevista.Size = New System.Drawing.Size(113, 41)
        Me._lblChiusuraPrevista.TabIndex = 46
        Me._lblChiusuraPrevista.Text = "L'attività sarà chiusa per giorni..."
        '
        '_txtChiusuraPrevista
        '
        Me._txtChiusuraPrevista.Location = New System.Drawing.Point(279, 61)
        Me._txtChiusuraPrevista.Name = "_txtChiusuraPrevista"
        Me._txtChiusuraPrevista.Size = New System.Drawing.Size(41, 20)
        Me._txtChiusuraPrevista.TabIndex = 47
        Me._txtChiusuraPrevista.Text = "0"
        Me._txtChiusuraPrevista.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bnMenoChiusuraPrevista
        '
        Me._bnMenoChiusuraPrevista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMenoChiusuraPrevista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMenoChiusuraPrevista.ForeColor = System.Drawing.Color.White
        Me._bnMenoChiusuraPrevista.Location = New System.Drawing.Point(245, 60)
        Me._bnMenoChiusuraPrevista.Name = "_bnMenoChiusuraPrevista"
        Me._bnMenoChiusuraPrevista.Size = New System.Drawing.Size(34, 23)
        Me._bnMenoChiusuraPrevista.TabIndex = 48
        Me._bnMenoChiusuraPrevista.Text = "-"
        Me._bnMenoChiusuraPrevista.UseVisualStyleBackColor = False
        '
        '_bnPiuChiusuraPrevista
        '
        Me._bnPiuChiusuraPrevista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnPiuChiusuraPrevista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPiuChiusuraPrevista.ForeColor = System.Drawing.Color.White
        Me._bnPiuChiusuraPrevista.Location = New System.Drawing.Point(320, 60)
        Me._bnPiuChiusuraPrevista.Name = "_bnPiuChiusuraPrevista"
        Me._bnPiuChiusuraPrevista.Size = New System.Drawing.Size(34, 23)
        Me._bnPiuChiusuraPrevista.TabIndex = 49
        Me._bnPiuChiusuraPrevista.Text = "+"
        Me._bnPiuChiusuraPrevista.UseVisualStyleBackColor = False
        '
        '_lblAdeguaImporto
        '
        Me._lblAdeguaImporto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAdeguaImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAdeguaImporto.ForeColor = System.Drawing.Color.White
        Me._lblAdeguaImporto.Location = New System.Drawing.Point(5, 42)
        Me._lblAdeguaImporto.Name = "_lblAdeguaImporto"
        Me._lblAdeguaImporto.Size = New System.Drawing.Size(406, 16)
        Me._lblAdeguaImporto.TabIndex = 27
        Me._lblAdeguaImporto.Text = "Adegua l' IMPORTO TOTALE NETTO dell'ordine al seguente importo :"
        '
        '_chkByPassScortaSicurezza
        '
        Me._chkByPassScortaSicurezza.AutoSize = True
        Me._chkByPassScortaSicurezza.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkByPassScortaSicurezza.ForeColor = System.Drawing.Color.White
        Me._chkByPassScortaSicurezza.Location = New System.Drawing.Point(6, 19)
        Me._chkByPassScortaSicurezza.Name = "_chkByPassScortaSicurezza"
        Me._chkByPassScortaSicurezza.Size = New System.Drawing.Size(386, 17)
        Me._chkByPassScortaSicurezza.TabIndex = 0
        Me._chkByPassScortaSicurezza.Text = "NON calcolare il REINTEGRO DELLA SCORTA DI SICUREZZA per l'ordine"
        Me._chkByPassScortaSicurezza.UseVisualStyleBackColor = False
        '
        '_gbFabbisogno
        '
        Me._gbFabbisogno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbFabbisogno.Controls.Add(Me._txtChiusuraPrevista)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuChiusuraPrevista)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoChiusuraPrevista)
        Me._gbFabbisogno.Controls.Add(Me._txtGiorniConsegnatoIl)
        Me._gbFabbisogno.Controls.Add(Me._txtGiorniCoperturaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._lblDescDataConsegnaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._lblDescOrdinatoFinoa)
        Me._gbFabbisogno.Controls.Add(Me._lblGiorniConsegna)
        Me._gbFabbisogno.Controls.Add(Me._lblGiorniCopertura)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuConsegnatoIl)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoConsegnatoIl)
        Me._gbFabbisogno.Controls.Add(Me._bnPiuCoperturaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._bnMenoCoperturaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._lblDataConsegnaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._lblDataOrdinatoFinoa)
        Me._gbFabbisogno.Controls.Add(Me._DtpDurataOrdine)
        Me._gbFabbisogno.Controls.Add(Me._DtpConsegnaOrdine)
        Me._gbFabbisogno.Controls.Add(Me._lblChiusuraPrevista)
        Me._gbFabbisogno.Enabled = False
        Me._gbFabbisogno.ForeColor = System.Drawing.Color.White
        Me._gbFabbisogno.Location = New System.Drawing.Point(8, 207)
        Me._gbFabbisogno.Name = "_gbFabbisogno"
        Me._gbFabbisogno.Size = New System.Drawing.Size(368, 162)
        Me._gbFabbisogno.TabIndex = 103
        Me._gbFabbisogno.TabStop = False
        Me._gbFabbisogno.Text = "Fabbisogno e tempistiche"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(5, 66)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(316, 18)
        Me.Label23.TabIndex = 362
        Me.Label23.Text = "Aumenta il Venduto  in Percentuale del :"
        '
        '_lbl_Msg
        '
        Me._lbl_Msg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lbl_Msg.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl_Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Msg.ForeColor = System.Drawing.Color.Orange
        Me._lbl_Msg.Location = New System.Drawing.Point(129, 593)
        Me._lbl_Msg.Name = "_lbl_Msg"
        Me._lbl_Msg.Size = New System.Drawing.Size(268, 34)
        Me._lbl_Msg.TabIndex = 116
        Me._lbl_Msg.Text = "Attendere Annullamento in Corso ....."
        Me._lbl_Msg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._txtPLUS_AumentoPerc)
        Me.GroupBox2.Controls.Add(Me._txtPLUS_Fido)
        Me.GroupBox2.Controls.Add(Me._chkByPassScortaSicurezza)
        Me.GroupBox2.Controls.Add(Me._lblAdeguaImporto)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(10, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(513, 94)
        Me.GroupBox2.TabIndex = 103
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtri :"
        '
        '_txtPLUS_AumentoPerc
        '
        Me._txtPLUS_AumentoPerc.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_AumentoPerc.Location = New System.Drawing.Point(402, 64)
        Me._txtPLUS_AumentoPerc.Name = "_txtPLUS_AumentoPerc"
        Me._txtPLUS_AumentoPerc.Size = New System.Drawing.Size(90, 20)
        Me._txtPLUS_AumentoPerc.TabIndex = 382
        Me._txtPLUS_AumentoPerc.Text = "0"
        Me._txtPLUS_AumentoPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_AumentoPerc.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_AumentoPerc.BELNEZA_caratteriConsentiti = CType("D"c, Char)
        Me._txtPLUS_AumentoPerc.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_AumentoPerc.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_AumentoPerc.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPLUS_AumentoPerc.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtPLUS_AumentoPerc.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_AumentoPerc.BELNEZA_Segno = False
        '
        '_txtPLUS_Fido
        '
        Me._txtPLUS_Fido.ForeColor = System.Drawing.Color.Black
        Me._txtPLUS_Fido.Location = New System.Drawing.Point(402, 37)
        Me._txtPLUS_Fido.Name = "_txtPLUS_Fido"
        Me._txtPLUS_Fido.Size = New System.Drawing.Size(90, 20)
        Me._txtPLUS_Fido.TabIndex = 381
        Me._txtPLUS_Fido.Text = "0"
        Me._txtPLUS_Fido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPLUS_Fido.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPLUS_Fido.BELNEZA_caratteriConsentiti = CType("D"c, Char)
        Me._txtPLUS_Fido.BELNEZA_consentiZeroIniziale = True
        Me._txtPLUS_Fido.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPLUS_Fido.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPLUS_Fido.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtPLUS_Fido.BELNEZA_RossoSeNegativo = True
        Me._txtPLUS_Fido.BELNEZA_Segno = False
        '
        '_chk_RiordinaTutti
        '
        Me._chk_RiordinaTutti.AutoSize = True
        Me._chk_RiordinaTutti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chk_RiordinaTutti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chk_RiordinaTutti.Location = New System.Drawing.Point(12, 60)
        Me._chk_RiordinaTutti.Name = "_chk_RiordinaTutti"
        Me._chk_RiordinaTutti.Size = New System.Drawing.Size(15, 14)
        Me._chk_RiordinaTutti.TabIndex = 50
        Me._chk_RiordinaTutti.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(33, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 46)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Includi Prodotti  dove è Fornitore Secondario"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me._chkConsideraOrdiniInRicezione)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me._chk_RiordinaTutti)
        Me.GroupBox3.Controls.Add(Me._chkSwitchModeGiorni)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(382, 208)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(141, 161)
        Me.GroupBox3.TabIndex = 383
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opzioni"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(32, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 42)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Considera Ordini in ricezione "
        '
        '_chkConsideraOrdiniInRicezione
        '
        Me._chkConsideraOrdiniInRicezione.AutoSize = True
        Me._chkConsideraOrdiniInRicezione.Location = New System.Drawing.Point(12, 111)
        Me._chkConsideraOrdiniInRicezione.Name = "_chkConsideraOrdiniInRicezione"
        Me._chkConsideraOrdiniInRicezione.Size = New System.Drawing.Size(15, 14)
        Me._chkConsideraOrdiniInRicezione.TabIndex = 53
        Me._chkConsideraOrdiniInRicezione.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(32, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 35)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Immissione numero giorni"
        '
        'A195_New_Ordini_GenerazioneAutomatica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(533, 638)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me._lbl_Msg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._gbTipoCalcolo)
        Me.Controls.Add(Me._gbFabbisogno)
        Me.Controls.Add(Me._gbPeriodoAnalisiVendite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A195_New_Ordini_GenerazioneAutomatica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        Me._gbTipoCalcolo.ResumeLayout(False)
        Me._gbTipoCalcolo.PerformLayout()
        Me._gbPeriodoAnalisiVendite.ResumeLayout(False)
        Me._gbPeriodoAnalisiVendite.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._pct_ok_ins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_comp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_Stat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Ins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Comp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_Stat, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbFabbisogno.ResumeLayout(False)
        Me._gbFabbisogno.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _gbTipoCalcolo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnPiuGiorniVenduto As System.Windows.Forms.Button
    Friend WithEvents _bnMenoGiorniVenduto As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniVenduto As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneCalcolo As System.Windows.Forms.Label
    Friend WithEvents _rdbVendutoMedio As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbOttimizzato As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbVenduto As System.Windows.Forms.RadioButton
    Friend WithEvents _gbPeriodoAnalisiVendite As System.Windows.Forms.GroupBox
    Friend WithEvents _lblGiorniVendite As System.Windows.Forms.Label
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniChiusuraPeriodoConsiderato As System.Windows.Forms.TextBox
    Friend WithEvents _lblGiorniChiusuraAttivita As System.Windows.Forms.Label
    Friend WithEvents _dtpDataFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblFinePeriodo As System.Windows.Forms.Label
    Friend WithEvents _dtpDataInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblInizioPeriodo As System.Windows.Forms.Label
    Friend WithEvents _bgwGeneraOrdine As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _pcb_Stat As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_Ins As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_Qta As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_Comp As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_ok_ins As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_ok_qta As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_ok_comp As System.Windows.Forms.PictureBox
    Friend WithEvents _pct_ok_Stat As System.Windows.Forms.PictureBox
    Friend WithEvents _DtpConsegnaOrdine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblDataOrdinatoFinoa As System.Windows.Forms.Label
    Friend WithEvents _lblDescOrdinatoFinoa As System.Windows.Forms.Label
    Friend WithEvents _lblDataConsegnaOrdine As System.Windows.Forms.Label
    Friend WithEvents _lblDescDataConsegnaOrdine As System.Windows.Forms.Label
    Friend WithEvents _DtpDurataOrdine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _txtGiorniCoperturaOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _bnMenoCoperturaOrdine As System.Windows.Forms.Button
    Friend WithEvents _bnPiuCoperturaOrdine As System.Windows.Forms.Button
    Friend WithEvents _txtGiorniConsegnatoIl As System.Windows.Forms.TextBox
    Friend WithEvents _bnMenoConsegnatoIl As System.Windows.Forms.Button
    Friend WithEvents _bnPiuConsegnatoIl As System.Windows.Forms.Button
    Friend WithEvents _chkSwitchModeGiorni As System.Windows.Forms.CheckBox
    Friend WithEvents _lblGiorniCopertura As System.Windows.Forms.Label
    Friend WithEvents _lblGiorniConsegna As System.Windows.Forms.Label
    Friend WithEvents _lblChiusuraPrevista As System.Windows.Forms.Label
    Friend WithEvents _txtChiusuraPrevista As System.Windows.Forms.TextBox
    Friend WithEvents _bnMenoChiusuraPrevista As System.Windows.Forms.Button
    Friend WithEvents _bnPiuChiusuraPrevista As System.Windows.Forms.Button
    Friend WithEvents _lblAdeguaImporto As System.Windows.Forms.Label
    Friend WithEvents _chkByPassScortaSicurezza As System.Windows.Forms.CheckBox
    Friend WithEvents _gbFabbisogno As System.Windows.Forms.GroupBox
    Friend WithEvents _lbl_Msg As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _txtPLUS_Fido As Retail.textBoxCustomPlus
    Friend WithEvents _txtPLUS_AumentoPerc As Retail.textBoxCustomPlus
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _chk_RiordinaTutti As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _chkConsideraOrdiniInRicezione As System.Windows.Forms.CheckBox
End Class
